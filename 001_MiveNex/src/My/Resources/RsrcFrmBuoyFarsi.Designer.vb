Option Compare Text
Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")> _
    Friend Class RsrcFrmBuoyFarsi
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcFrmBuoyFarsi", GetType(RsrcFrmBuoyFarsi).Assembly)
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
        
        Friend Shared ReadOnly Property btnQAA() As String
            Get
                Return ResourceManager.GetString("btnQAA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnQll() As String
            Get
                Return ResourceManager.GetString("btnQll", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnQt() As String
            Get
                Return ResourceManager.GetString("btnQt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnRefresh() As String
            Get
                Return ResourceManager.GetString("btnRefresh", resourceCulture)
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
        
        Friend Shared ReadOnly Property chkCOR() As String
            Get
                Return ResourceManager.GetString("chkCOR", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label17() As String
            Get
                Return ResourceManager.GetString("Label17", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label22() As String
            Get
                Return ResourceManager.GetString("Label22", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label33() As String
            Get
                Return ResourceManager.GetString("Label33", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label39() As String
            Get
                Return ResourceManager.GetString("Label39", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label48() As String
            Get
                Return ResourceManager.GetString("Label48", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label49() As String
            Get
                Return ResourceManager.GetString("Label49", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label5() As String
            Get
                Return ResourceManager.GetString("Label5", resourceCulture)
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
        
        Friend Shared ReadOnly Property Label57() As String
            Get
                Return ResourceManager.GetString("Label57", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label58() As String
            Get
                Return ResourceManager.GetString("Label58", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label6() As String
            Get
                Return ResourceManager.GetString("Label6", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label60() As String
            Get
                Return ResourceManager.GetString("Label60", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label61() As String
            Get
                Return ResourceManager.GetString("Label61", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label62() As String
            Get
                Return ResourceManager.GetString("Label62", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Label65() As String
            Get
                Return ResourceManager.GetString("Label65", resourceCulture)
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
    End Class
End Namespace
