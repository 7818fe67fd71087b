Option Compare Text


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class RsrcfrmCoastalFarsi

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcfrmCoastalFarsi", GetType(RsrcfrmCoastalFarsi).Assembly)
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

        Friend Shared ReadOnly Property btn_sw() As String
            Get
                Return ResourceManager.GetString("btn_sw", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnPwPw() As String
            Get
                Return ResourceManager.GetString("btnPwPw", resourceCulture)
            End Get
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

        Friend Shared ReadOnly Property GroupBox3() As String
            Get
                Return ResourceManager.GetString("GroupBox3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GroupBox4() As String
            Get
                Return ResourceManager.GetString("GroupBox4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GroupBox5() As String
            Get
                Return ResourceManager.GetString("GroupBox5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GroupBox6() As String
            Get
                Return ResourceManager.GetString("GroupBox6", resourceCulture)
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

        Friend Shared ReadOnly Property Label11() As String
            Get
                Return ResourceManager.GetString("Label11", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label12() As String
            Get
                Return ResourceManager.GetString("Label12", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label15() As String
            Get
                Return ResourceManager.GetString("Label15", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label16() As String
            Get
                Return ResourceManager.GetString("Label16", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label18() As String
            Get
                Return ResourceManager.GetString("Label18", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label2() As String
            Get
                Return ResourceManager.GetString("Label2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label20() As String
            Get
                Return ResourceManager.GetString("Label20", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label22() As String
            Get
                Return ResourceManager.GetString("Label22", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label24() As String
            Get
                Return ResourceManager.GetString("Label24", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label25() As String
            Get
                Return ResourceManager.GetString("Label25", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label27() As String
            Get
                Return ResourceManager.GetString("Label27", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label28() As String
            Get
                Return ResourceManager.GetString("Label28", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label3() As String
            Get
                Return ResourceManager.GetString("Label3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property text() As String
            Get
                Return ResourceManager.GetString("text", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
