Option Compare Text
Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class RsrcfrmFormulaEng
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcfrmFormulaEng", GetType(RsrcfrmFormulaEng).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property btnAdd() As String
            Get
                Return ResourceManager.GetString("btnAdd", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnAddChannel() As String
            Get
                Return ResourceManager.GetString("btnAddChannel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnAddDB() As String
            Get
                Return ResourceManager.GetString("btnAddDB", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnAddHeight() As String
            Get
                Return ResourceManager.GetString("btnAddHeight", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnAddLatitud() As String
            Get
                Return ResourceManager.GetString("btnAddLatitud", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnAsignPressureAdd() As String
            Get
                Return ResourceManager.GetString("btnAsignPressureAdd", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnAsignTempAdd() As String
            Get
                Return ResourceManager.GetString("btnAsignTempAdd", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnClear() As String
            Get
                Return ResourceManager.GetString("btnClear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnFormula() As String
            Get
                Return ResourceManager.GetString("btnFormula", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnGuide() As String
            Get
                Return ResourceManager.GetString("btnGuide", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label1() As String
            Get
                Return ResourceManager.GetString("Label1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label2() As String
            Get
                Return ResourceManager.GetString("Label2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label3() As String
            Get
                Return ResourceManager.GetString("Label3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label4() As String
            Get
                Return ResourceManager.GetString("Label4", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label8() As String
            Get
                Return ResourceManager.GetString("Label8", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rbSelect() As String
            Get
                Return ResourceManager.GetString("rbSelect", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rbWrite() As String
            Get
                Return ResourceManager.GetString("rbWrite", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
