Option Compare Text
Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class RsrcfrmYearlyReportFarsi
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcfrmYearlyReportFarsi", GetType(RsrcfrmYearlyReportFarsi).Assembly)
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
        
        Friend Shared ReadOnly Property btnPrint() As String
            Get
                Return ResourceManager.GetString("btnPrint", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnReport() As String
            Get
                Return ResourceManager.GetString("btnReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label2() As String
            Get
                Return ResourceManager.GetString("Label2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text() As String
            Get
                Return ResourceManager.GetString("Text", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class RsrcMetarFrmEng
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcMetarFrmEng", GetType(RsrcMetarFrmEng).Assembly)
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
        
        Friend Shared ReadOnly Property btnClear() As String
            Get
                Return ResourceManager.GetString("btnClear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnMohasebati() As String
            Get
                Return ResourceManager.GetString("btnMohasebati", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnPhenomena() As String
            Get
                Return ResourceManager.GetString("btnPhenomena", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnPrePhenomena() As String
            Get
                Return ResourceManager.GetString("btnPrePhenomena", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnRefresh() As String
            Get
                Return ResourceManager.GetString("btnRefresh", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnReport() As String
            Get
                Return ResourceManager.GetString("btnReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Button2() As String
            Get
                Return ResourceManager.GetString("Button2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Button3() As String
            Get
                Return ResourceManager.GetString("Button3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Button4() As String
            Get
                Return ResourceManager.GetString("Button4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Button5() As String
            Get
                Return ResourceManager.GetString("Button5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Button7() As String
            Get
                Return ResourceManager.GetString("Button7", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chbxBufr() As String
            Get
                Return ResourceManager.GetString("chbxBufr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chbxSending() As String
            Get
                Return ResourceManager.GetString("chbxSending", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chbxSMS() As String
            Get
                Return ResourceManager.GetString("chbxSMS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chkAuto() As String
            Get
                Return ResourceManager.GetString("chkAuto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chkCOR() As String
            Get
                Return ResourceManager.GetString("chkCOR", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chkOver10k() As String
            Get
                Return ResourceManager.GetString("chkOver10k", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chkVRB() As String
            Get
                Return ResourceManager.GetString("chkVRB", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chkWindshrAll() As String
            Get
                Return ResourceManager.GetString("chkWindshrAll", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property comboCOR0() As String
            Get
                Return ResourceManager.GetString("comboCOR0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property comboCOR1() As String
            Get
                Return ResourceManager.GetString("comboCOR1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property comboCOR2() As String
            Get
                Return ResourceManager.GetString("comboCOR2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property comboRVR1changeVis0() As String
            Get
                Return ResourceManager.GetString("comboRVR1changeVis0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property comboRVR1changeVis1() As String
            Get
                Return ResourceManager.GetString("comboRVR1changeVis1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property comboRVR1changeVis2() As String
            Get
                Return ResourceManager.GetString("comboRVR1changeVis2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GroupBox10() As String
            Get
                Return ResourceManager.GetString("GroupBox10", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GroupBox11() As String
            Get
                Return ResourceManager.GetString("GroupBox11", resourceCulture)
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
        
        Friend Shared ReadOnly Property GroupBox8() As String
            Get
                Return ResourceManager.GetString("GroupBox8", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GroupBox9() As String
            Get
                Return ResourceManager.GetString("GroupBox9", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Grp() As String
            Get
                Return ResourceManager.GetString("Grp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpLowClouds() As String
            Get
                Return ResourceManager.GetString("grpLowClouds", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GrpWind() As String
            Get
                Return ResourceManager.GetString("GrpWind", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label121() As String
            Get
                Return ResourceManager.GetString("Label121", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label122() As String
            Get
                Return ResourceManager.GetString("Label122", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label123() As String
            Get
                Return ResourceManager.GetString("Label123", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label124() As String
            Get
                Return ResourceManager.GetString("Label124", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label125() As String
            Get
                Return ResourceManager.GetString("Label125", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label126() As String
            Get
                Return ResourceManager.GetString("Label126", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label31() As String
            Get
                Return ResourceManager.GetString("Label31", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label32() As String
            Get
                Return ResourceManager.GetString("Label32", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label33() As String
            Get
                Return ResourceManager.GetString("Label33", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label34() As String
            Get
                Return ResourceManager.GetString("Label34", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label35() As String
            Get
                Return ResourceManager.GetString("Label35", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label41() As String
            Get
                Return ResourceManager.GetString("Label41", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label42() As String
            Get
                Return ResourceManager.GetString("Label42", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label44() As String
            Get
                Return ResourceManager.GetString("Label44", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label45() As String
            Get
                Return ResourceManager.GetString("Label45", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label46() As String
            Get
                Return ResourceManager.GetString("Label46", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label5() As String
            Get
                Return ResourceManager.GetString("Label5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label52() As String
            Get
                Return ResourceManager.GetString("Label52", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label54() As String
            Get
                Return ResourceManager.GetString("Label54", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label55() As String
            Get
                Return ResourceManager.GetString("Label55", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label58() As String
            Get
                Return ResourceManager.GetString("Label58", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label66() As String
            Get
                Return ResourceManager.GetString("Label66", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label73() As String
            Get
                Return ResourceManager.GetString("Label73", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label74() As String
            Get
                Return ResourceManager.GetString("Label74", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label75() As String
            Get
                Return ResourceManager.GetString("Label75", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label76() As String
            Get
                Return ResourceManager.GetString("Label76", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label77() As String
            Get
                Return ResourceManager.GetString("Label77", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label78() As String
            Get
                Return ResourceManager.GetString("Label78", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label93() As String
            Get
                Return ResourceManager.GetString("Label93", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label94() As String
            Get
                Return ResourceManager.GetString("Label94", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblAVGHVis() As String
            Get
                Return ResourceManager.GetString("lblAVGHVis", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDates() As String
            Get
                Return ResourceManager.GetString("lblDates", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDeg1() As String
            Get
                Return ResourceManager.GetString("lblDeg1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDeg2() As String
            Get
                Return ResourceManager.GetString("lblDeg2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDir() As String
            Get
                Return ResourceManager.GetString("lblDir", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblHour() As String
            Get
                Return ResourceManager.GetString("lblHour", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblM1() As String
            Get
                Return ResourceManager.GetString("lblM1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblM2() As String
            Get
                Return ResourceManager.GetString("lblM2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblM3() As String
            Get
                Return ResourceManager.GetString("lblM3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMaxVis() As String
            Get
                Return ResourceManager.GetString("lblMaxVis", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMinVis() As String
            Get
                Return ResourceManager.GetString("lblMinVis", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMS1() As String
            Get
                Return ResourceManager.GetString("lblMS1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMS2() As String
            Get
                Return ResourceManager.GetString("lblMS2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblParallelBand() As String
            Get
                Return ResourceManager.GetString("lblParallelBand", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblPreveiling() As String
            Get
                Return ResourceManager.GetString("lblPreveiling", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblRVRBand() As String
            Get
                Return ResourceManager.GetString("lblRVRBand", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblupdateDateTimeText() As String
            Get
                Return ResourceManager.GetString("lblupdateDateTimeText", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblVerticalVis() As String
            Get
                Return ResourceManager.GetString("lblVerticalVis", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblVisChange1() As String
            Get
                Return ResourceManager.GetString("lblVisChange1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblVisChange2() As String
            Get
                Return ResourceManager.GetString("lblVisChange2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblVisibilityChange() As String
            Get
                Return ResourceManager.GetString("lblVisibilityChange", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWchange() As String
            Get
                Return ResourceManager.GetString("lblWchange", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWD() As String
            Get
                Return ResourceManager.GetString("lblWD", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWgusty() As String
            Get
                Return ResourceManager.GetString("lblWgusty", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWS() As String
            Get
                Return ResourceManager.GetString("lblWS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property radioMetar() As String
            Get
                Return ResourceManager.GetString("radioMetar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property radioMetarHalf() As String
            Get
                Return ResourceManager.GetString("radioMetarHalf", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property radioSpeci() As String
            Get
                Return ResourceManager.GetString("radioSpeci", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text() As String
            Get
                Return ResourceManager.GetString("Text", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class RsrcMetarFrmFarsi
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcMetarFrmFarsi", GetType(RsrcMetarFrmFarsi).Assembly)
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
        
        Friend Shared ReadOnly Property btnClear() As String
            Get
                Return ResourceManager.GetString("btnClear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnMohasebati() As String
            Get
                Return ResourceManager.GetString("btnMohasebati", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnPhenomena() As String
            Get
                Return ResourceManager.GetString("btnPhenomena", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnPrePhenomena() As String
            Get
                Return ResourceManager.GetString("btnPrePhenomena", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnRefresh() As String
            Get
                Return ResourceManager.GetString("btnRefresh", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnReport() As String
            Get
                Return ResourceManager.GetString("btnReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Button2() As String
            Get
                Return ResourceManager.GetString("Button2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Button3() As String
            Get
                Return ResourceManager.GetString("Button3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Button4() As String
            Get
                Return ResourceManager.GetString("Button4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Button5() As String
            Get
                Return ResourceManager.GetString("Button5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Button7() As String
            Get
                Return ResourceManager.GetString("Button7", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chbxBufr() As String
            Get
                Return ResourceManager.GetString("chbxBufr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chbxSending() As String
            Get
                Return ResourceManager.GetString("chbxSending", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chbxSMS() As String
            Get
                Return ResourceManager.GetString("chbxSMS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chkAuto() As String
            Get
                Return ResourceManager.GetString("chkAuto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chkCOR() As String
            Get
                Return ResourceManager.GetString("chkCOR", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chkOver10k() As String
            Get
                Return ResourceManager.GetString("chkOver10k", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chkVRB() As String
            Get
                Return ResourceManager.GetString("chkVRB", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chkWindshrAll() As String
            Get
                Return ResourceManager.GetString("chkWindshrAll", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property comboCOR0() As String
            Get
                Return ResourceManager.GetString("comboCOR0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property comboCOR1() As String
            Get
                Return ResourceManager.GetString("comboCOR1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property comboCOR2() As String
            Get
                Return ResourceManager.GetString("comboCOR2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property comboRVR1changeVis0() As String
            Get
                Return ResourceManager.GetString("comboRVR1changeVis0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property comboRVR1changeVis1() As String
            Get
                Return ResourceManager.GetString("comboRVR1changeVis1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property comboRVR1changeVis2() As String
            Get
                Return ResourceManager.GetString("comboRVR1changeVis2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GroupBox10() As String
            Get
                Return ResourceManager.GetString("GroupBox10", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GroupBox11() As String
            Get
                Return ResourceManager.GetString("GroupBox11", resourceCulture)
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
        
        Friend Shared ReadOnly Property GroupBox8() As String
            Get
                Return ResourceManager.GetString("GroupBox8", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GroupBox9() As String
            Get
                Return ResourceManager.GetString("GroupBox9", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Grp() As String
            Get
                Return ResourceManager.GetString("Grp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpLowClouds() As String
            Get
                Return ResourceManager.GetString("grpLowClouds", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GrpWind() As String
            Get
                Return ResourceManager.GetString("GrpWind", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label121() As String
            Get
                Return ResourceManager.GetString("Label121", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label122() As String
            Get
                Return ResourceManager.GetString("Label122", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label123() As String
            Get
                Return ResourceManager.GetString("Label123", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label124() As String
            Get
                Return ResourceManager.GetString("Label124", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label125() As String
            Get
                Return ResourceManager.GetString("Label125", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label126() As String
            Get
                Return ResourceManager.GetString("Label126", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label31() As String
            Get
                Return ResourceManager.GetString("Label31", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label32() As String
            Get
                Return ResourceManager.GetString("Label32", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label33() As String
            Get
                Return ResourceManager.GetString("Label33", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label34() As String
            Get
                Return ResourceManager.GetString("Label34", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label35() As String
            Get
                Return ResourceManager.GetString("Label35", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label41() As String
            Get
                Return ResourceManager.GetString("Label41", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label42() As String
            Get
                Return ResourceManager.GetString("Label42", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label44() As String
            Get
                Return ResourceManager.GetString("Label44", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label45() As String
            Get
                Return ResourceManager.GetString("Label45", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label46() As String
            Get
                Return ResourceManager.GetString("Label46", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label5() As String
            Get
                Return ResourceManager.GetString("Label5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label52() As String
            Get
                Return ResourceManager.GetString("Label52", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label54() As String
            Get
                Return ResourceManager.GetString("Label54", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label55() As String
            Get
                Return ResourceManager.GetString("Label55", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label58() As String
            Get
                Return ResourceManager.GetString("Label58", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label66() As String
            Get
                Return ResourceManager.GetString("Label66", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label73() As String
            Get
                Return ResourceManager.GetString("Label73", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label74() As String
            Get
                Return ResourceManager.GetString("Label74", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label75() As String
            Get
                Return ResourceManager.GetString("Label75", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label76() As String
            Get
                Return ResourceManager.GetString("Label76", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label77() As String
            Get
                Return ResourceManager.GetString("Label77", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label78() As String
            Get
                Return ResourceManager.GetString("Label78", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label93() As String
            Get
                Return ResourceManager.GetString("Label93", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label94() As String
            Get
                Return ResourceManager.GetString("Label94", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblAVGHVis() As String
            Get
                Return ResourceManager.GetString("lblAVGHVis", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDates() As String
            Get
                Return ResourceManager.GetString("lblDates", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDeg1() As String
            Get
                Return ResourceManager.GetString("lblDeg1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDeg2() As String
            Get
                Return ResourceManager.GetString("lblDeg2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDir() As String
            Get
                Return ResourceManager.GetString("lblDir", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblHour() As String
            Get
                Return ResourceManager.GetString("lblHour", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblM1() As String
            Get
                Return ResourceManager.GetString("lblM1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblM2() As String
            Get
                Return ResourceManager.GetString("lblM2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblM3() As String
            Get
                Return ResourceManager.GetString("lblM3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMaxVis() As String
            Get
                Return ResourceManager.GetString("lblMaxVis", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMinVis() As String
            Get
                Return ResourceManager.GetString("lblMinVis", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMS1() As String
            Get
                Return ResourceManager.GetString("lblMS1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMS2() As String
            Get
                Return ResourceManager.GetString("lblMS2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblParallelBand() As String
            Get
                Return ResourceManager.GetString("lblParallelBand", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblPreveiling() As String
            Get
                Return ResourceManager.GetString("lblPreveiling", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblRVRBand() As String
            Get
                Return ResourceManager.GetString("lblRVRBand", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblupdateDateTimeText() As String
            Get
                Return ResourceManager.GetString("lblupdateDateTimeText", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblVerticalVis() As String
            Get
                Return ResourceManager.GetString("lblVerticalVis", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblVisChange1() As String
            Get
                Return ResourceManager.GetString("lblVisChange1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblVisChange2() As String
            Get
                Return ResourceManager.GetString("lblVisChange2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblVisibilityChange() As String
            Get
                Return ResourceManager.GetString("lblVisibilityChange", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWchange() As String
            Get
                Return ResourceManager.GetString("lblWchange", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWD() As String
            Get
                Return ResourceManager.GetString("lblWD", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWgusty() As String
            Get
                Return ResourceManager.GetString("lblWgusty", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWS() As String
            Get
                Return ResourceManager.GetString("lblWS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property radioMetar() As String
            Get
                Return ResourceManager.GetString("radioMetar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property radioMetarHalf() As String
            Get
                Return ResourceManager.GetString("radioMetarHalf", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property radioSpeci() As String
            Get
                Return ResourceManager.GetString("radioSpeci", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text() As String
            Get
                Return ResourceManager.GetString("Text", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
