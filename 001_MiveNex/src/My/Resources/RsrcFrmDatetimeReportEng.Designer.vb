Option Compare Text


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class RsrcFrmDatetimeReportEng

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcFrmDatetimeReportEng", GetType(RsrcFrmDatetimeReportEng).Assembly)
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

        Friend Shared ReadOnly Property btnPrint() As String
            Get
                Return ResourceManager.GetString("btnPrint", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GroupBox1() As String
            Get
                Return ResourceManager.GetString("GroupBox1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GroupBox2() As String
            Get
                Return ResourceManager.GetString("GroupBox2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label1() As String
            Get
                Return ResourceManager.GetString("Label1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label10() As String
            Get
                Return ResourceManager.GetString("Label10", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label12() As String
            Get
                Return ResourceManager.GetString("Label12", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label14() As String
            Get
                Return ResourceManager.GetString("Label14", resourceCulture)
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

        Friend Shared ReadOnly Property Label9() As String
            Get
                Return ResourceManager.GetString("Label9", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property text() As String
            Get
                Return ResourceManager.GetString("text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property tsbExporttoExcel() As String
            Get
                Return ResourceManager.GetString("tsbExporttoExcel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property tsbReport() As String
            Get
                Return ResourceManager.GetString("tsbReport", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
