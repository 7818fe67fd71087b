Option Compare Text
Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class RsrcfrmSentSynMetEng

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcfrmSentSynMetEng", GetType(RsrcfrmSentSynMetEng).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Button6() As String
            Get
                Return ResourceManager.GetString("Button6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxAll() As String
            Get
                Return ResourceManager.GetString("chbxAll", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxAllReport() As String
            Get
                Return ResourceManager.GetString("chbxAllReport", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxAuto() As String
            Get
                Return ResourceManager.GetString("chbxAuto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxBouy() As String
            Get
                Return ResourceManager.GetString("chbxBouy", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxclimat() As String
            Get
                Return ResourceManager.GetString("chbxclimat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxMetar() As String
            Get
                Return ResourceManager.GetString("chbxMetar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxMetarHalf() As String
            Get
                Return ResourceManager.GetString("chbxMetarHalf", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxMinMax() As String
            Get
                Return ResourceManager.GetString("chbxMinMax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxSpeci() As String
            Get
                Return ResourceManager.GetString("chbxSpeci", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxSynop() As String
            Get
                Return ResourceManager.GetString("chbxSynop", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label1() As String
            Get
                Return ResourceManager.GetString("Label1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label26() As String
            Get
                Return ResourceManager.GetString("Label26", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label27() As String
            Get
                Return ResourceManager.GetString("Label27", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property text() As String
            Get
                Return ResourceManager.GetString("text", resourceCulture)
            End Get
        End Property
    End Class

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class RsrcfrmSentSynMetFarsi

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcfrmSentSynMetFarsi", GetType(RsrcfrmSentSynMetFarsi).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Button6() As String
            Get
                Return ResourceManager.GetString("Button6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxAll() As String
            Get
                Return ResourceManager.GetString("chbxAll", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxAllReport() As String
            Get
                Return ResourceManager.GetString("chbxAllReport", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxAuto() As String
            Get
                Return ResourceManager.GetString("chbxAuto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxBouy() As String
            Get
                Return ResourceManager.GetString("chbxBouy", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxclimat() As String
            Get
                Return ResourceManager.GetString("chbxclimat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxMetar() As String
            Get
                Return ResourceManager.GetString("chbxMetar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxMetarHalf() As String
            Get
                Return ResourceManager.GetString("chbxMetarHalf", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxMinMax() As String
            Get
                Return ResourceManager.GetString("chbxMinMax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxSpeci() As String
            Get
                Return ResourceManager.GetString("chbxSpeci", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxSynop() As String
            Get
                Return ResourceManager.GetString("chbxSynop", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label1() As String
            Get
                Return ResourceManager.GetString("Label1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label26() As String
            Get
                Return ResourceManager.GetString("Label26", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label27() As String
            Get
                Return ResourceManager.GetString("Label27", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property text() As String
            Get
                Return ResourceManager.GetString("text", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
