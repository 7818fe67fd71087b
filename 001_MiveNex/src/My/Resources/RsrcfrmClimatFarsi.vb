' Exposes named strings from the embedded resource MiveNex.RsrcfrmClimatFarsi as read-only shared
' properties. Every property goes through the lazily created ResourceManager and passes the shared
' resourceCulture, so one assignment to Culture changes the language of all later lookups from any
' caller. Nothing has to be called first: the first property read builds the manager, and leaving
' Culture at Nothing makes each lookup follow the calling thread's CurrentUICulture. Option
' Compare Text makes Visual Basic = and Like string comparisons in this file case-insensitive, but
' it has no effect on how resource keys are matched, since that matching happens inside
' ResourceManager.
Option Compare Text

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class RsrcfrmClimatFarsi

        ''' <summary>
        ''' Cached manager that stays Nothing until the ResourceManager getter first runs; from then
        ''' on every property reuses this one instance, and nothing here ever resets it.
        ''' </summary>
        Private Shared resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Culture passed to every GetString call. It starts as Nothing, which makes
        ''' ResourceManager use the thread's CurrentUICulture at the moment of each lookup. Because
        ''' the field is Shared, a value stored here applies to every caller and every thread
        ''' reading these properties, not just the one that set it.
        ''' </summary>
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        ''' <summary>
        ''' Empty constructor: all members are Shared, so no instance is needed to read a string,
        ''' and Friend keeps code outside the assembly from creating one.
        ''' </summary>
        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' Lazy creation means the manager is built only when the first string or the
                ' ResourceManager property is read. There is no lock, so two threads arriving
                ' together could each build a manager; the later assignment is the one kept, and
                ' both instances read the same resources.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The base name must match the manifest name of the compiled resource. If the
                    ' .resx is renamed or the root namespace changes, this constructor still
                    ' succeeds but the first GetString throws MissingManifestResourceException.
                    ' Satellite assemblies for specific cultures are searched relative to the
                    ' assembly that contains this type.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MiveNex.RsrcfrmClimatFarsi", GetType(RsrcfrmClimatFarsi).Assembly)
                    ' The manager is stored only after its constructor has returned, so any later
                    ' call that finds a non-Nothing value here gets a ready instance.
                    resourceMan = temp
                End If
                ' After the first call, this returns the cached instance without building another.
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
                ' Returns Nothing until a caller assigns a culture. Nothing does not mean the
                ' invariant culture; it means each lookup follows the current thread's
                ' CurrentUICulture.
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                ' The reference is stored as given, with no validation. It takes effect on the
                ' next property read everywhere, while text already copied out of an earlier read
                ' keeps the old language until it is read again.
                resourceCulture = value
            End Set
        End Property

        ''' <summary>
        ''' Each string property below follows one pattern: the key passed to GetString is the
        ''' property's own name. The key is resolved through the culture fallback chain, starting at
        ''' resourceCulture or CurrentUICulture, moving through its parent cultures, and ending at
        ''' the neutral resources in the main assembly. A key found in none of them yields Nothing
        ''' rather than an exception.
        ''' </summary>
        Friend Shared ReadOnly Property btnRefresh() As String
            Get
                ' Example: with Culture left at Nothing and the thread's UI culture set to de-DE,
                ' GetString looks first in the de-DE satellite, then in de, then in the neutral
                ' resources. It returns the first match it finds.
                Return ResourceManager.GetString("btnRefresh", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' Renaming a key in the .resx without changing the literal here makes this property return
        ''' Nothing, because the compiled key string and the stored key must match exactly.
        ''' </summary>
        Friend Shared ReadOnly Property Button1() As String
            Get
                Return ResourceManager.GetString("Button1", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' Button1 and Button2 are separate entries; each culture's resources need their own value
        ''' for each key, because no fallback exists between different keys.
        ''' </summary>
        Friend Shared ReadOnly Property Button2() As String
            Get
                Return ResourceManager.GetString("Button2", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' Key matching is case-sensitive, because ResourceManager.IgnoreCase keeps its default of
        ''' False. A key stored as ChbxBufr would therefore not be found by this property.
        ''' </summary>
        Friend Shared ReadOnly Property chbxBufr() As String
            Get
                Return ResourceManager.GetString("chbxBufr", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' A culture that has no entry for this key falls back silently to the parent or neutral
        ''' text. An untranslated entry shows the default language instead of failing.
        ''' </summary>
        Friend Shared ReadOnly Property chbxSending() As String
            Get
                Return ResourceManager.GetString("chbxSending", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The five GroupBox properties read five independent keys. Identical text in two of them
        ''' still has to be stored twice in each culture's resources.
        ''' </summary>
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

        ''' <summary>
        ''' Properties are listed in string order ignoring case, so Label10, Label100 and Label102
        ''' come before Label12 and Label2. Declaration order has no effect on lookup, so a new
        ''' property can go anywhere, but keeping this order makes keys easy to find.
        ''' </summary>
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

        ''' <summary>
        ''' Gaps in the numbering need no handling, because each key is looked up on its own. A
        ''' label number with no property here can still be read by calling
        ''' ResourceManager.GetString with that key and Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Label100() As String
            Get
                Return ResourceManager.GetString("Label100", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label102() As String
            Get
                Return ResourceManager.GetString("Label102", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label104() As String
            Get
                Return ResourceManager.GetString("Label104", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label106() As String
            Get
                Return ResourceManager.GetString("Label106", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label108() As String
            Get
                Return ResourceManager.GetString("Label108", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label110() As String
            Get
                Return ResourceManager.GetString("Label110", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label111() As String
            Get
                Return ResourceManager.GetString("Label111", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label114() As String
            Get
                Return ResourceManager.GetString("Label114", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label116() As String
            Get
                Return ResourceManager.GetString("Label116", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label118() As String
            Get
                Return ResourceManager.GetString("Label118", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label119() As String
            Get
                Return ResourceManager.GetString("Label119", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' Every read performs a fresh lookup. ResourceManager keeps loaded resource sets per
        ''' culture, so repeated reads do not reload the embedded resource.
        ''' </summary>
        Friend Shared ReadOnly Property Label12() As String
            Get
                Return ResourceManager.GetString("Label12", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label122() As String
            Get
                Return ResourceManager.GetString("Label122", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label124() As String
            Get
                Return ResourceManager.GetString("Label124", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label126() As String
            Get
                Return ResourceManager.GetString("Label126", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label127() As String
            Get
                Return ResourceManager.GetString("Label127", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label130() As String
            Get
                Return ResourceManager.GetString("Label130", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label132() As String
            Get
                Return ResourceManager.GetString("Label132", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label134() As String
            Get
                Return ResourceManager.GetString("Label134", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label135() As String
            Get
                Return ResourceManager.GetString("Label135", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label138() As String
            Get
                Return ResourceManager.GetString("Label138", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label140() As String
            Get
                Return ResourceManager.GetString("Label140", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label142() As String
            Get
                Return ResourceManager.GetString("Label142", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label143() As String
            Get
                Return ResourceManager.GetString("Label143", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label144() As String
            Get
                Return ResourceManager.GetString("Label144", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label147() As String
            Get
                Return ResourceManager.GetString("Label147", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label148() As String
            Get
                Return ResourceManager.GetString("Label148", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label17() As String
            Get
                Return ResourceManager.GetString("Label17", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The culture argument is read from resourceCulture at call time. If Culture changes
        ''' between two reads, such as Label17 and then Label2, the strings in that pass come from
        ''' different cultures.
        ''' </summary>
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

        Friend Shared ReadOnly Property Label32() As String
            Get
                Return ResourceManager.GetString("Label32", resourceCulture)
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

        Friend Shared ReadOnly Property Label45() As String
            Get
                Return ResourceManager.GetString("Label45", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label47() As String
            Get
                Return ResourceManager.GetString("Label47", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label49() As String
            Get
                Return ResourceManager.GetString("Label49", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The result is Nothing, not an empty string, when the key is missing from every culture.
        ''' Code that calls String methods on the result must allow for Nothing.
        ''' </summary>
        Friend Shared ReadOnly Property Label5() As String
            Get
                Return ResourceManager.GetString("Label5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label51() As String
            Get
                Return ResourceManager.GetString("Label51", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label53() As String
            Get
                Return ResourceManager.GetString("Label53", resourceCulture)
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

        Friend Shared ReadOnly Property Label59() As String
            Get
                Return ResourceManager.GetString("Label59", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label61() As String
            Get
                Return ResourceManager.GetString("Label61", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label63() As String
            Get
                Return ResourceManager.GetString("Label63", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label66() As String
            Get
                Return ResourceManager.GetString("Label66", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label68() As String
            Get
                Return ResourceManager.GetString("Label68", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' If the value stored under this key is not a string, such as an image, GetString throws
        ''' InvalidOperationException instead of returning it.
        ''' </summary>
        Friend Shared ReadOnly Property Label7() As String
            Get
                Return ResourceManager.GetString("Label7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label71() As String
            Get
                Return ResourceManager.GetString("Label71", resourceCulture)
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

        Friend Shared ReadOnly Property Label79() As String
            Get
                Return ResourceManager.GetString("Label79", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label8() As String
            Get
                Return ResourceManager.GetString("Label8", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label80() As String
            Get
                Return ResourceManager.GetString("Label80", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label81() As String
            Get
                Return ResourceManager.GetString("Label81", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label84() As String
            Get
                Return ResourceManager.GetString("Label84", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label85() As String
            Get
                Return ResourceManager.GetString("Label85", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label86() As String
            Get
                Return ResourceManager.GetString("Label86", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label87() As String
            Get
                Return ResourceManager.GetString("Label87", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label88() As String
            Get
                Return ResourceManager.GetString("Label88", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label90() As String
            Get
                Return ResourceManager.GetString("Label90", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label92() As String
            Get
                Return ResourceManager.GetString("Label92", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label94() As String
            Get
                Return ResourceManager.GetString("Label94", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Label98() As String
            Get
                Return ResourceManager.GetString("Label98", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The TabPage keys use the same lookup and fallback as the other properties; only the key
        ''' literal differs.
        ''' </summary>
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

        ''' <summary>
        ''' The key is the lowercase word text. Because lookup is case-sensitive by default, it is a
        ''' different key from Text, and Option Compare Text does not change that.
        ''' </summary>
        Friend Shared ReadOnly Property text() As String
            Get
                Return ResourceManager.GetString("text", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' Keys are sorted alphabetically ignoring case, which is why btnRefresh comes before
        ''' Button1, and text falls between TabPage4 and this final property.
        ''' </summary>
        Friend Shared ReadOnly Property txmnuSettings() As String
            Get
                Return ResourceManager.GetString("txmnuSettings", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
