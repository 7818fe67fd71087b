Option Compare Text
Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class RsrcfrmSettingServicesEng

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcfrmSettingServicesEng", GetType(RsrcfrmSettingServicesEng).Assembly)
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

        Friend Shared ReadOnly Property btnCancel() As String
            Get
                Return ResourceManager.GetString("btnCancel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnDefaults() As String
            Get
                Return ResourceManager.GetString("btnDefaults", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnDiag() As String
            Get
                Return ResourceManager.GetString("btnDiag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnok() As String
            Get
                Return ResourceManager.GetString("btnok", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnxaria() As String
            Get
                Return ResourceManager.GetString("btnxaria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxRestartService() As String
            Get
                Return ResourceManager.GetString("chbxRestartService", resourceCulture)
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

        Friend Shared ReadOnly Property Label13() As String
            Get
                Return ResourceManager.GetString("Label13", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label14() As String
            Get
                Return ResourceManager.GetString("Label14", resourceCulture)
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

        Friend Shared ReadOnly Property Label17() As String
            Get
                Return ResourceManager.GetString("Label17", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label18() As String
            Get
                Return ResourceManager.GetString("Label18", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label19() As String
            Get
                Return ResourceManager.GetString("Label19", resourceCulture)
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

        Friend Shared ReadOnly Property Label21() As String
            Get
                Return ResourceManager.GetString("Label21", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label22() As String
            Get
                Return ResourceManager.GetString("Label22", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label23() As String
            Get
                Return ResourceManager.GetString("Label23", resourceCulture)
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

        Friend Shared ReadOnly Property Label28() As String
            Get
                Return ResourceManager.GetString("Label28", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label29() As String
            Get
                Return ResourceManager.GetString("Label29", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label3() As String
            Get
                Return ResourceManager.GetString("Label3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label30() As String
            Get
                Return ResourceManager.GetString("Label30", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label31() As String
            Get
                Return ResourceManager.GetString("Label31", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label33() As String
            Get
                Return ResourceManager.GetString("Label33", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label35() As String
            Get
                Return ResourceManager.GetString("Label35", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label36() As String
            Get
                Return ResourceManager.GetString("Label36", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label37() As String
            Get
                Return ResourceManager.GetString("Label37", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label38() As String
            Get
                Return ResourceManager.GetString("Label38", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label4() As String
            Get
                Return ResourceManager.GetString("Label4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label40() As String
            Get
                Return ResourceManager.GetString("Label40", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label42() As String
            Get
                Return ResourceManager.GetString("Label42", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label43() As String
            Get
                Return ResourceManager.GetString("Label43", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label44() As String
            Get
                Return ResourceManager.GetString("Label44", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label5() As String
            Get
                Return ResourceManager.GetString("Label5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label56() As String
            Get
                Return ResourceManager.GetString("Label56", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label57() As String
            Get
                Return ResourceManager.GetString("Label57", resourceCulture)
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

        Friend Shared ReadOnly Property Label9() As String
            Get
                Return ResourceManager.GetString("Label9", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TabPage1() As String
            Get
                Return ResourceManager.GetString("TabPage1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TabPage2() As String
            Get
                Return ResourceManager.GetString("TabPage2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TabPage3() As String
            Get
                Return ResourceManager.GetString("TabPage3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TabPage4() As String
            Get
                Return ResourceManager.GetString("TabPage4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TabPage5() As String
            Get
                Return ResourceManager.GetString("TabPage5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TabPage6() As String
            Get
                Return ResourceManager.GetString("TabPage6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property text() As String
            Get
                Return ResourceManager.GetString("text", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
