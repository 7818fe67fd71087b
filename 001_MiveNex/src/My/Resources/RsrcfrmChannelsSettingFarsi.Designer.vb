Option Compare Text

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class RsrcfrmChannelsSettingFarsi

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcfrmChannelsSettingFarsi", GetType(RsrcfrmChannelsSettingFarsi).Assembly)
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

        Friend Shared ReadOnly Property AliasName() As String
            Get
                Return ResourceManager.GetString("AliasName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btn() As String
            Get
                Return ResourceManager.GetString("btn", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAddformula() As String
            Get
                Return ResourceManager.GetString("btnAddformula", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAddVirtual() As String
            Get
                Return ResourceManager.GetString("btnAddVirtual", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnCancel() As String
            Get
                Return ResourceManager.GetString("btnCancel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnEvaluate() As String
            Get
                Return ResourceManager.GetString("btnEvaluate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnIitielize() As String
            Get
                Return ResourceManager.GetString("btnIitielize", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnNext() As String
            Get
                Return ResourceManager.GetString("btnNext", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnRange() As String
            Get
                Return ResourceManager.GetString("btnRange", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReadFromConfig() As String
            Get
                Return ResourceManager.GetString("btnReadFromConfig", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnScan() As String
            Get
                Return ResourceManager.GetString("btnScan", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnScanChannelName() As String
            Get
                Return ResourceManager.GetString("btnScanChannelName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnSensorDel() As String
            Get
                Return ResourceManager.GetString("btnSensorDel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnSensorUpdate() As String
            Get
                Return ResourceManager.GetString("btnSensorUpdate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Button1() As String
            Get
                Return ResourceManager.GetString("Button1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ChannelNumber() As String
            Get
                Return ResourceManager.GetString("ChannelNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chbxManualInpit() As String
            Get
                Return ResourceManager.GetString("chbxManualInpit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property formula() As String
            Get
                Return ResourceManager.GetString("formula", resourceCulture)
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

        Friend Shared ReadOnly Property HardwareVersion() As String
            Get
                Return ResourceManager.GetString("HardwareVersion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label1() As String
            Get
                Return ResourceManager.GetString("Label1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label11() As String
            Get
                Return ResourceManager.GetString("Label11", resourceCulture)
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

        Friend Shared ReadOnly Property LoggerModuleModel() As String
            Get
                Return ResourceManager.GetString("LoggerModuleModel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LoggerModuleName() As String
            Get
                Return ResourceManager.GetString("LoggerModuleName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SenId() As String
            Get
                Return ResourceManager.GetString("SenId", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SenName() As String
            Get
                Return ResourceManager.GetString("SenName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SenOwner() As String
            Get
                Return ResourceManager.GetString("SenOwner", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SenType() As String
            Get
                Return ResourceManager.GetString("SenType", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SenUnit() As String
            Get
                Return ResourceManager.GetString("SenUnit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SenValue() As String
            Get
                Return ResourceManager.GetString("SenValue", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SerialNumber() As String
            Get
                Return ResourceManager.GetString("SerialNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SoftwareVersion() As String
            Get
                Return ResourceManager.GetString("SoftwareVersion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property text() As String
            Get
                Return ResourceManager.GetString("text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property VendorName() As String
            Get
                Return ResourceManager.GetString("VendorName", resourceCulture)
            End Get
        End Property
    End Class

End Namespace
