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
    Friend Class RsrcfrmWindANDImportantParameterEng
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcfrmWindANDImportantParameterEng", GetType(RsrcfrmWindANDImportantParameterEng).Assembly)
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
        
        Friend Shared ReadOnly Property gbIMPORTANT() As String
            Get
                Return ResourceManager.GetString("gbIMPORTANT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property gbRain() As String
            Get
                Return ResourceManager.GetString("gbRain", resourceCulture)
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
        
        Friend Shared ReadOnly Property GroupBox7() As String
            Get
                Return ResourceManager.GetString("GroupBox7", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GroupBox8() As String
            Get
                Return ResourceManager.GetString("GroupBox8", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label18() As String
            Get
                Return ResourceManager.GetString("Label18", resourceCulture)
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
        
        Friend Shared ReadOnly Property lbl_24() As String
            Get
                Return ResourceManager.GetString("lbl_24", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDewpointtxt() As String
            Get
                Return ResourceManager.GetString("lblDewpointtxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblHumiditytxt() As String
            Get
                Return ResourceManager.GetString("lblHumiditytxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLastUpdatetxt() As String
            Get
                Return ResourceManager.GetString("lblLastUpdatetxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMaxhumidity() As String
            Get
                Return ResourceManager.GetString("lblMaxhumidity", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMaxTemp() As String
            Get
                Return ResourceManager.GetString("lblMaxTemp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMinhumidity() As String
            Get
                Return ResourceManager.GetString("lblMinhumidity", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMinTemp() As String
            Get
                Return ResourceManager.GetString("lblMinTemp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblpressuretxt() As String
            Get
                Return ResourceManager.GetString("lblpressuretxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblQFF() As String
            Get
                Return ResourceManager.GetString("lblQFF", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblQNH() As String
            Get
                Return ResourceManager.GetString("lblQNH", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblradiationtxt() As String
            Get
                Return ResourceManager.GetString("lblradiationtxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblRaintxt() As String
            Get
                Return ResourceManager.GetString("lblRaintxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblTemperaturetxt() As String
            Get
                Return ResourceManager.GetString("lblTemperaturetxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblVaporPressuretxt() As String
            Get
                Return ResourceManager.GetString("lblVaporPressuretxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWD_10() As String
            Get
                Return ResourceManager.GetString("lblWD_10", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWD_2() As String
            Get
                Return ResourceManager.GetString("lblWD_2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWD_24() As String
            Get
                Return ResourceManager.GetString("lblWD_24", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWetTemptxt() As String
            Get
                Return ResourceManager.GetString("lblWetTemptxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWindDirectiontxt() As String
            Get
                Return ResourceManager.GetString("lblWindDirectiontxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWindspeedtxt() As String
            Get
                Return ResourceManager.GetString("lblWindspeedtxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWS_10() As String
            Get
                Return ResourceManager.GetString("lblWS_10", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWS_2() As String
            Get
                Return ResourceManager.GetString("lblWS_2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWS_24() As String
            Get
                Return ResourceManager.GetString("lblWS_24", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class RsrcfrmWindANDImportantParameterFarsi
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcfrmWindANDImportantParameterFarsi", GetType(RsrcfrmWindANDImportantParameterFarsi).Assembly)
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
        
        Friend Shared ReadOnly Property gbIMPORTANT() As String
            Get
                Return ResourceManager.GetString("gbIMPORTANT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property gbRain() As String
            Get
                Return ResourceManager.GetString("gbRain", resourceCulture)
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
        
        Friend Shared ReadOnly Property GroupBox7() As String
            Get
                Return ResourceManager.GetString("GroupBox7", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GroupBox8() As String
            Get
                Return ResourceManager.GetString("GroupBox8", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label18() As String
            Get
                Return ResourceManager.GetString("Label18", resourceCulture)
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
        
        Friend Shared ReadOnly Property lbl_24() As String
            Get
                Return ResourceManager.GetString("lbl_24", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDewpointtxt() As String
            Get
                Return ResourceManager.GetString("lblDewpointtxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblHumiditytxt() As String
            Get
                Return ResourceManager.GetString("lblHumiditytxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLastUpdatetxt() As String
            Get
                Return ResourceManager.GetString("lblLastUpdatetxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMaxhumidity() As String
            Get
                Return ResourceManager.GetString("lblMaxhumidity", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMaxTemp() As String
            Get
                Return ResourceManager.GetString("lblMaxTemp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMinhumidity() As String
            Get
                Return ResourceManager.GetString("lblMinhumidity", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMinTemp() As String
            Get
                Return ResourceManager.GetString("lblMinTemp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblpressuretxt() As String
            Get
                Return ResourceManager.GetString("lblpressuretxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblQFF() As String
            Get
                Return ResourceManager.GetString("lblQFF", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblQNH() As String
            Get
                Return ResourceManager.GetString("lblQNH", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblradiationtxt() As String
            Get
                Return ResourceManager.GetString("lblradiationtxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblRaintxt() As String
            Get
                Return ResourceManager.GetString("lblRaintxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblTemperaturetxt() As String
            Get
                Return ResourceManager.GetString("lblTemperaturetxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblVaporPressuretxt() As String
            Get
                Return ResourceManager.GetString("lblVaporPressuretxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWD_10() As String
            Get
                Return ResourceManager.GetString("lblWD_10", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWD_2() As String
            Get
                Return ResourceManager.GetString("lblWD_2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWD_24() As String
            Get
                Return ResourceManager.GetString("lblWD_24", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWetTemptxt() As String
            Get
                Return ResourceManager.GetString("lblWetTemptxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWindDirectiontxt() As String
            Get
                Return ResourceManager.GetString("lblWindDirectiontxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWindspeedtxt() As String
            Get
                Return ResourceManager.GetString("lblWindspeedtxt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWS_10() As String
            Get
                Return ResourceManager.GetString("lblWS_10", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWS_2() As String
            Get
                Return ResourceManager.GetString("lblWS_2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWS_24() As String
            Get
                Return ResourceManager.GetString("lblWS_24", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class RsrcFrmWmocodeEng
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcFrmWmocodeEng", GetType(RsrcFrmWmocodeEng).Assembly)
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
        
        Friend Shared ReadOnly Property btncancel() As String
            Get
                Return ResourceManager.GetString("btncancel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnOK() As String
            Get
                Return ResourceManager.GetString("btnOK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chbxDasti() As String
            Get
                Return ResourceManager.GetString("chbxDasti", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbActiveTime0() As String
            Get
                Return ResourceManager.GetString("cmbActiveTime0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbActiveTime1() As String
            Get
                Return ResourceManager.GetString("cmbActiveTime1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbActiveTime2() As String
            Get
                Return ResourceManager.GetString("cmbActiveTime2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GroupBox2() As String
            Get
                Return ResourceManager.GetString("GroupBox2", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label16() As String
            Get
                Return ResourceManager.GetString("Label16", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label2() As String
            Get
                Return ResourceManager.GetString("Label2", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label6() As String
            Get
                Return ResourceManager.GetString("Label6", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label8() As String
            Get
                Return ResourceManager.GetString("Label8", resourceCulture)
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class RsrcFrmWmocodeFarsi
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcFrmWmocodeFarsi", GetType(RsrcFrmWmocodeFarsi).Assembly)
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
        
        Friend Shared ReadOnly Property btncancel() As String
            Get
                Return ResourceManager.GetString("btncancel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnOK() As String
            Get
                Return ResourceManager.GetString("btnOK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property chbxDasti() As String
            Get
                Return ResourceManager.GetString("chbxDasti", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbActiveTime0() As String
            Get
                Return ResourceManager.GetString("cmbActiveTime0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbActiveTime1() As String
            Get
                Return ResourceManager.GetString("cmbActiveTime1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cmbActiveTime2() As String
            Get
                Return ResourceManager.GetString("cmbActiveTime2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GroupBox2() As String
            Get
                Return ResourceManager.GetString("GroupBox2", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label16() As String
            Get
                Return ResourceManager.GetString("Label16", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label2() As String
            Get
                Return ResourceManager.GetString("Label2", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label6() As String
            Get
                Return ResourceManager.GetString("Label6", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label8() As String
            Get
                Return ResourceManager.GetString("Label8", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property text() As String
            Get
                Return ResourceManager.GetString("text", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
