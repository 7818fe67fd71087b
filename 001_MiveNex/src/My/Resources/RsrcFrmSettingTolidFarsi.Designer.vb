Option Compare Text


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class RsrcFrmSettingTolidFarsi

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcFrmSettingTolidFarsi", GetType(RsrcFrmSettingTolidFarsi).Assembly)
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

        Friend Shared ReadOnly Property Button1() As String
            Get
                Return ResourceManager.GetString("Button1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Button2() As String
            Get
                Return ResourceManager.GetString("Button2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxBufferBuoyAutomatic() As String
            Get
                Return ResourceManager.GetString("chbxBufferBuoyAutomatic", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxBufferClimateAutomatic() As String
            Get
                Return ResourceManager.GetString("chbxBufferClimateAutomatic", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxBufferMetarAutomatic() As String
            Get
                Return ResourceManager.GetString("chbxBufferMetarAutomatic", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxBufferMetarHalfAutomatic() As String
            Get
                Return ResourceManager.GetString("chbxBufferMetarHalfAutomatic", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxBufferSynopAutomatic() As String
            Get
                Return ResourceManager.GetString("chbxBufferSynopAutomatic", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxBuoyAutomatic() As String
            Get
                Return ResourceManager.GetString("chbxBuoyAutomatic", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxClimatAutomatic() As String
            Get
                Return ResourceManager.GetString("chbxClimatAutomatic", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxMetarAutomatic() As String
            Get
                Return ResourceManager.GetString("chbxMetarAutomatic", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxMetarHalfAutomatic() As String
            Get
                Return ResourceManager.GetString("chbxMetarHalfAutomatic", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxMinMaxAutomatic() As String
            Get
                Return ResourceManager.GetString("chbxMinMaxAutomatic", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxSynopAutomatic() As String
            Get
                Return ResourceManager.GetString("chbxSynopAutomatic", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label5() As String
            Get
                Return ResourceManager.GetString("Label5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label6() As String
            Get
                Return ResourceManager.GetString("Label6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label7() As String
            Get
                Return ResourceManager.GetString("Label7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property text() As String
            Get
                Return ResourceManager.GetString("text", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
