Option Compare Text
#Region "RsrcfrmMain"

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class RsrcfrmMainFarsi
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcfrmMainFarsi", GetType(RsrcfrmMainFarsi).Assembly)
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
        
        Friend Shared ReadOnly Property chbxMajazi() As String
            Get
                Return ResourceManager.GetString("chbxMajazi", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chbZoom() As String
            Get
                Return ResourceManager.GetString("chbZoom", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property gboxChanList() As String
            Get
                Return ResourceManager.GetString("gboxChanList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLastUpdatetxt() As String
            Get
                Return ResourceManager.GetString("lblLastUpdatetxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblOpenFormtxt() As String
            Get
                Return ResourceManager.GetString("lblOpenFormtxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblpic() As String
            Get
                Return ResourceManager.GetString("lblpic", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuDatalogger() As String
            Get
                Return ResourceManager.GetString("mnuDatalogger", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuForcast() As String
            Get
                Return ResourceManager.GetString("mnuForcast", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuHelp() As String
            Get
                Return ResourceManager.GetString("mnuHelp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuReports() As String
            Get
                Return ResourceManager.GetString("mnuReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuRunWay() As String
            Get
                Return ResourceManager.GetString("mnuRunWay", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuStandardReport() As String
            Get
                Return ResourceManager.GetString("mnuStandardReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubAboutSystem() As String
            Get
                Return ResourceManager.GetString("mnuSubAboutSystem", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubAddStation() As String
            Get
                Return ResourceManager.GetString("mnuSubAddStation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubBouy() As String
            Get
                Return ResourceManager.GetString("mnuSubBouy", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubClimat() As String
            Get
                Return ResourceManager.GetString("mnuSubClimat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubCommunication() As String
            Get
                Return ResourceManager.GetString("mnuSubCommunication", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubConnection() As String
            Get
                Return ResourceManager.GetString("mnuSubConnection", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubDial() As String
            Get
                Return ResourceManager.GetString("mnuSubDial", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubEditor() As String
            Get
                Return ResourceManager.GetString("mnuSubEditor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubEditSynop() As String
            Get
                Return ResourceManager.GetString("mnuSubEditSynop", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubEnterData() As String
            Get
                Return ResourceManager.GetString("mnuSubEnterData", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubExit() As String
            Get
                Return ResourceManager.GetString("mnuSubExit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnusubheckConnection() As String
            Get
                Return ResourceManager.GetString("mnusubheckConnection", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubLanguage() As String
            Get
                Return ResourceManager.GetString("mnuSubLanguage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubLocalRutine() As String
            Get
                Return ResourceManager.GetString("mnuSubLocalRutine", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubLogin() As String
            Get
                Return ResourceManager.GetString("mnuSubLogin", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubLogOut() As String
            Get
                Return ResourceManager.GetString("mnuSubLogOut", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubMaxMin() As String
            Get
                Return ResourceManager.GetString("mnuSubMaxMin", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubMetar() As String
            Get
                Return ResourceManager.GetString("mnuSubMetar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubMonthlyShamsi() As String
            Get
                Return ResourceManager.GetString("mnuSubMonthlyShamsi", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubPressureTemperature() As String
            Get
                Return ResourceManager.GetString("mnuSubPressureTemperature", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubReportByDateTime() As String
            Get
                Return ResourceManager.GetString("mnuSubReportByDateTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubReportByMonth() As String
            Get
                Return ResourceManager.GetString("mnuSubReportByMonth", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubReportByYear() As String
            Get
                Return ResourceManager.GetString("mnuSubReportByYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnusubReportViaSimpleEditor() As String
            Get
                Return ResourceManager.GetString("mnusubReportViaSimpleEditor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubSendAndRecived() As String
            Get
                Return ResourceManager.GetString("mnuSubSendAndRecived", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnusubSendViaSimpleEditor() As String
            Get
                Return ResourceManager.GetString("mnusubSendViaSimpleEditor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubSentSynMet() As String
            Get
                Return ResourceManager.GetString("mnuSubSentSynMet", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubSettingStandard() As String
            Get
                Return ResourceManager.GetString("mnuSubSettingStandard", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubStart() As String
            Get
                Return ResourceManager.GetString("mnuSubStart", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubStation() As String
            Get
                Return ResourceManager.GetString("mnuSubStation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnusubsyn() As String
            Get
                Return ResourceManager.GetString("mnusubsyn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubtsLoggerConfiguration() As String
            Get
                Return ResourceManager.GetString("mnuSubtsLoggerConfiguration", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubUsers() As String
            Get
                Return ResourceManager.GetString("mnuSubUsers", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubVoiceAlarm() As String
            Get
                Return ResourceManager.GetString("mnuSubVoiceAlarm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSunSCDataProduce() As String
            Get
                Return ResourceManager.GetString("mnuSunSCDataProduce", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSunSCDataSave() As String
            Get
                Return ResourceManager.GetString("mnuSunSCDataSave", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSystem() As String
            Get
                Return ResourceManager.GetString("mnuSystem", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuWindANDIMportantP() As String
            Get
                Return ResourceManager.GetString("mnuWindANDIMportantP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TabPage1() As String
            Get
                Return ResourceManager.GetString("TabPage1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TabShow() As String
            Get
                Return ResourceManager.GetString("TabShow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text() As String
            Get
                Return ResourceManager.GetString("Text", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ToolStripButton8() As String
            Get
                Return ResourceManager.GetString("ToolStripButton8", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ToolSYearly() As String
            Get
                Return ResourceManager.GetString("ToolSYearly", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsbtnCommunication() As String
            Get
                Return ResourceManager.GetString("tsbtnCommunication", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsDial() As String
            Get
                Return ResourceManager.GetString("tsDial", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsLoggerConfiguration() As String
            Get
                Return ResourceManager.GetString("tsLoggerConfiguration", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsLogin() As String
            Get
                Return ResourceManager.GetString("tsLogin", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsLogout() As String
            Get
                Return ResourceManager.GetString("tsLogout", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsMetar() As String
            Get
                Return ResourceManager.GetString("tsMetar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsmnuExe() As String
            Get
                Return ResourceManager.GetString("tsmnuExe", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsmnuReportBySensor() As String
            Get
                Return ResourceManager.GetString("tsmnuReportBySensor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsmnuServiceSettings() As String
            Get
                Return ResourceManager.GetString("tsmnuServiceSettings", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsReports() As String
            Get
                Return ResourceManager.GetString("tsReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsSynop() As String
            Get
                Return ResourceManager.GetString("tsSynop", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class RsrcFrmMainSonatiEng
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcFrmMainSonatiEng", GetType(RsrcFrmMainSonatiEng).Assembly)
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
        
        Friend Shared ReadOnly Property gBoxStationDesc() As String
            Get
                Return ResourceManager.GetString("gBoxStationDesc", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLastUpdatetxt() As String
            Get
                Return ResourceManager.GetString("lblLastUpdatetxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblOpenFormtxt() As String
            Get
                Return ResourceManager.GetString("lblOpenFormtxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblpic() As String
            Get
                Return ResourceManager.GetString("lblpic", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuDatalogger() As String
            Get
                Return ResourceManager.GetString("mnuDatalogger", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuForcast() As String
            Get
                Return ResourceManager.GetString("mnuForcast", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuHelp() As String
            Get
                Return ResourceManager.GetString("mnuHelp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuReports() As String
            Get
                Return ResourceManager.GetString("mnuReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuRunWay() As String
            Get
                Return ResourceManager.GetString("mnuRunWay", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuStandardReport() As String
            Get
                Return ResourceManager.GetString("mnuStandardReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubAboutSystem() As String
            Get
                Return ResourceManager.GetString("mnuSubAboutSystem", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubAddStation() As String
            Get
                Return ResourceManager.GetString("mnuSubAddStation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubBouy() As String
            Get
                Return ResourceManager.GetString("mnuSubBouy", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubClimat() As String
            Get
                Return ResourceManager.GetString("mnuSubClimat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubCommunication() As String
            Get
                Return ResourceManager.GetString("mnuSubCommunication", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubDial() As String
            Get
                Return ResourceManager.GetString("mnuSubDial", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubEditor() As String
            Get
                Return ResourceManager.GetString("mnuSubEditor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubEditSynop() As String
            Get
                Return ResourceManager.GetString("mnuSubEditSynop", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubEnterData() As String
            Get
                Return ResourceManager.GetString("mnuSubEnterData", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubExit() As String
            Get
                Return ResourceManager.GetString("mnuSubExit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnusubheckConnection() As String
            Get
                Return ResourceManager.GetString("mnusubheckConnection", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSublanguage() As String
            Get
                Return ResourceManager.GetString("mnuSublanguage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubLocalRutine() As String
            Get
                Return ResourceManager.GetString("mnuSubLocalRutine", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubLogin() As String
            Get
                Return ResourceManager.GetString("mnuSubLogin", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubLogOut() As String
            Get
                Return ResourceManager.GetString("mnuSubLogOut", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubMaxMin() As String
            Get
                Return ResourceManager.GetString("mnuSubMaxMin", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubMetar() As String
            Get
                Return ResourceManager.GetString("mnuSubMetar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubMonthlyShamsi() As String
            Get
                Return ResourceManager.GetString("mnuSubMonthlyShamsi", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubPressureTemperature() As String
            Get
                Return ResourceManager.GetString("mnuSubPressureTemperature", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubReportByDateTime() As String
            Get
                Return ResourceManager.GetString("mnuSubReportByDateTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubReportByMonth() As String
            Get
                Return ResourceManager.GetString("mnuSubReportByMonth", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubReportByYear() As String
            Get
                Return ResourceManager.GetString("mnuSubReportByYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnusubReportViaSimpleEditor() As String
            Get
                Return ResourceManager.GetString("mnusubReportViaSimpleEditor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubSendAndRecived() As String
            Get
                Return ResourceManager.GetString("mnuSubSendAndRecived", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubSentSynMet() As String
            Get
                Return ResourceManager.GetString("mnuSubSentSynMet", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnusubSimpleEditor() As String
            Get
                Return ResourceManager.GetString("mnusubSimpleEditor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubStart() As String
            Get
                Return ResourceManager.GetString("mnuSubStart", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubStation() As String
            Get
                Return ResourceManager.GetString("mnuSubStation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnusubsyn() As String
            Get
                Return ResourceManager.GetString("mnusubsyn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubUsers() As String
            Get
                Return ResourceManager.GetString("mnuSubUsers", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubVoiceAlarm() As String
            Get
                Return ResourceManager.GetString("mnuSubVoiceAlarm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSystem() As String
            Get
                Return ResourceManager.GetString("mnuSystem", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text() As String
            Get
                Return ResourceManager.GetString("Text", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ToolStripButton8() As String
            Get
                Return ResourceManager.GetString("ToolStripButton8", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ToolSYearly() As String
            Get
                Return ResourceManager.GetString("ToolSYearly", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsbtnCommunication() As String
            Get
                Return ResourceManager.GetString("tsbtnCommunication", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsDial() As String
            Get
                Return ResourceManager.GetString("tsDial", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsLogin() As String
            Get
                Return ResourceManager.GetString("tsLogin", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsLogout() As String
            Get
                Return ResourceManager.GetString("tsLogout", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsMetar() As String
            Get
                Return ResourceManager.GetString("tsMetar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsmnuExe() As String
            Get
                Return ResourceManager.GetString("tsmnuExe", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsmnuReportBySensor() As String
            Get
                Return ResourceManager.GetString("tsmnuReportBySensor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsmnuSensors() As String
            Get
                Return ResourceManager.GetString("tsmnuSensors", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsmnuServiceSettings() As String
            Get
                Return ResourceManager.GetString("tsmnuServiceSettings", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsReports() As String
            Get
                Return ResourceManager.GetString("tsReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsSynop() As String
            Get
                Return ResourceManager.GetString("tsSynop", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property تولیدSCDataToolStripMenuItem() As String
            Get
                Return ResourceManager.GetString("تولیدSCDataToolStripMenuItem", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ذخیرهSCDataToolStripMenuItem() As String
            Get
                Return ResourceManager.GetString("ذخیرهSCDataToolStripMenuItem", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property نمایشگزارشهایSCDataBufrLogsToolStripMenuItem() As String
            Get
                Return ResourceManager.GetString("نمایشگزارشهایSCDataBufrLogsToolStripMenuItem", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class RsrcFrmMainSonatiFarsi
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcFrmMainSonatiFarsi", GetType(RsrcFrmMainSonatiFarsi).Assembly)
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
        
        Friend Shared ReadOnly Property gBoxStationDesc() As String
            Get
                Return ResourceManager.GetString("gBoxStationDesc", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLastUpdatetxt() As String
            Get
                Return ResourceManager.GetString("lblLastUpdatetxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblOpenFormtxt() As String
            Get
                Return ResourceManager.GetString("lblOpenFormtxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblpic() As String
            Get
                Return ResourceManager.GetString("lblpic", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuDatalogger() As String
            Get
                Return ResourceManager.GetString("mnuDatalogger", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuForcast() As String
            Get
                Return ResourceManager.GetString("mnuForcast", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuHelp() As String
            Get
                Return ResourceManager.GetString("mnuHelp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuReports() As String
            Get
                Return ResourceManager.GetString("mnuReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuRunWay() As String
            Get
                Return ResourceManager.GetString("mnuRunWay", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuStandardReport() As String
            Get
                Return ResourceManager.GetString("mnuStandardReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubAboutSystem() As String
            Get
                Return ResourceManager.GetString("mnuSubAboutSystem", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubAddStation() As String
            Get
                Return ResourceManager.GetString("mnuSubAddStation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubBouy() As String
            Get
                Return ResourceManager.GetString("mnuSubBouy", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubClimat() As String
            Get
                Return ResourceManager.GetString("mnuSubClimat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubCommunication() As String
            Get
                Return ResourceManager.GetString("mnuSubCommunication", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubDial() As String
            Get
                Return ResourceManager.GetString("mnuSubDial", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubEditor() As String
            Get
                Return ResourceManager.GetString("mnuSubEditor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubEditSynop() As String
            Get
                Return ResourceManager.GetString("mnuSubEditSynop", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubEnterData() As String
            Get
                Return ResourceManager.GetString("mnuSubEnterData", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubExit() As String
            Get
                Return ResourceManager.GetString("mnuSubExit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnusubheckConnection() As String
            Get
                Return ResourceManager.GetString("mnusubheckConnection", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSublanguage() As String
            Get
                Return ResourceManager.GetString("mnuSublanguage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubLocalRutine() As String
            Get
                Return ResourceManager.GetString("mnuSubLocalRutine", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubLogin() As String
            Get
                Return ResourceManager.GetString("mnuSubLogin", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubLogOut() As String
            Get
                Return ResourceManager.GetString("mnuSubLogOut", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubMaxMin() As String
            Get
                Return ResourceManager.GetString("mnuSubMaxMin", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubMetar() As String
            Get
                Return ResourceManager.GetString("mnuSubMetar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubMonthlyShamsi() As String
            Get
                Return ResourceManager.GetString("mnuSubMonthlyShamsi", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubPressureTemperature() As String
            Get
                Return ResourceManager.GetString("mnuSubPressureTemperature", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubReportByDateTime() As String
            Get
                Return ResourceManager.GetString("mnuSubReportByDateTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubReportByMonth() As String
            Get
                Return ResourceManager.GetString("mnuSubReportByMonth", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubReportByYear() As String
            Get
                Return ResourceManager.GetString("mnuSubReportByYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnusubReportViaSimpleEditor() As String
            Get
                Return ResourceManager.GetString("mnusubReportViaSimpleEditor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubSendAndRecived() As String
            Get
                Return ResourceManager.GetString("mnuSubSendAndRecived", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubSentSynMet() As String
            Get
                Return ResourceManager.GetString("mnuSubSentSynMet", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubSettingStandard() As String
            Get
                Return ResourceManager.GetString("mnuSubSettingStandard", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnusubSimpleEditor() As String
            Get
                Return ResourceManager.GetString("mnusubSimpleEditor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubStart() As String
            Get
                Return ResourceManager.GetString("mnuSubStart", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubStation() As String
            Get
                Return ResourceManager.GetString("mnuSubStation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnusubsyn() As String
            Get
                Return ResourceManager.GetString("mnusubsyn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubtsLoggerConfiguration() As String
            Get
                Return ResourceManager.GetString("mnuSubtsLoggerConfiguration", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubUsers() As String
            Get
                Return ResourceManager.GetString("mnuSubUsers", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSubVoiceAlarm() As String
            Get
                Return ResourceManager.GetString("mnuSubVoiceAlarm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuSystem() As String
            Get
                Return ResourceManager.GetString("mnuSystem", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text() As String
            Get
                Return ResourceManager.GetString("Text", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ToolStripButton8() As String
            Get
                Return ResourceManager.GetString("ToolStripButton8", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ToolSYearly() As String
            Get
                Return ResourceManager.GetString("ToolSYearly", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsbtnCommunication() As String
            Get
                Return ResourceManager.GetString("tsbtnCommunication", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsDial() As String
            Get
                Return ResourceManager.GetString("tsDial", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsLogin() As String
            Get
                Return ResourceManager.GetString("tsLogin", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsLogout() As String
            Get
                Return ResourceManager.GetString("tsLogout", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsMetar() As String
            Get
                Return ResourceManager.GetString("tsMetar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsmnuExe() As String
            Get
                Return ResourceManager.GetString("tsmnuExe", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsmnuReportBySensor() As String
            Get
                Return ResourceManager.GetString("tsmnuReportBySensor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsmnuSensors() As String
            Get
                Return ResourceManager.GetString("tsmnuSensors", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsmnuServiceSettings() As String
            Get
                Return ResourceManager.GetString("tsmnuServiceSettings", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsReports() As String
            Get
                Return ResourceManager.GetString("tsReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tsSynop() As String
            Get
                Return ResourceManager.GetString("tsSynop", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property تولیدSCDataToolStripMenuItem() As String
            Get
                Return ResourceManager.GetString("تولیدSCDataToolStripMenuItem", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ذخیرهSCDataToolStripMenuItem() As String
            Get
                Return ResourceManager.GetString("ذخیرهSCDataToolStripMenuItem", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property نمایشگزارشهایSCDataBufrLogsToolStripMenuItem() As String
            Get
                Return ResourceManager.GetString("نمایشگزارشهایSCDataBufrLogsToolStripMenuItem", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
#End Region
