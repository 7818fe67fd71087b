' Models the sections of a BUFR message as octet buffers and fills one in for a buoy report. Each
' section class wraps a CLS_Octets buffer addressed from octet 1. Its properties read and write
' header fields straight into that buffer, and ToBinary returns the raw bytes. All but section 5
' can also wrap received bytes. Section 1 places its fields by the edition it is given, so the
' edition must be known before any field is touched. CLS_BUOY_BUFR builds a CLS_BUFR_CODEC, stamps
' its sections 1 and 3 with the current time and one subset, adds one descriptor and serialises
' through the codec.
Partial Public Module MDL_BUFR_CODES

  Partial Public Class CLS_BUFR_CODEC

    Public Class CLS_Section_0
      ''' <summary>
      ''' Eight octets: the start marker in octets 1–4, the message length as a 3-octet number in
      ''' 5–7, and the edition number in octet 8.
      ''' </summary>
      Private _octets As CLS_Octets
      Public Property BUFR As Byte()
        Get
          Return _octets.Octets(1, 4)
        End Get
        Set(value As Byte())
          Me._octets.Octets(1, 4) = value
        End Set
      End Property
      ''' <summary>
      ''' Length of the whole message, held in 3 octets, so nothing above 16,777,215 fits; neither
      ''' constructor sets it.
      ''' </summary>
      Public Property MessageLength As Long
        Get
          Return _octets.ReadNumberFromOctets(5, 3)
        End Get
        Set(value As Long)
          _octets.WriteNumberToOctets(5, 3, value)
        End Set
      End Property
      Public Property Edition As Integer
        Get
          Return _octets(8)
        End Get
        Set(value As Integer)
          ' CByte throws an OverflowException for values outside 0–255.
          _octets(8) = CByte(value)
        End Set
      End Property
      Public Sub New(edition As BUFR_Edition)
        _octets = New CLS_Octets(8)
        ' Asc gives each character's code, so the marker becomes the four ASCII bytes of "BUFR".
        BUFR = "BUFR".Select(Function(a) CByte(Asc(a))).ToArray
        Me.Edition = edition
      End Sub
      Public Sub New(data As Byte())
        ' The bytes are wrapped without any check of the marker, the size or the edition octet.
        _octets = New CLS_Octets(data)
      End Sub
      Public Function ToBinary() As Byte()
        Return _octets.Bytes
      End Function
    End Class

    Public Class CLS_Section_1
      ''' <summary>
      ''' Chooses the octet layout for most fields below, e.g. Data_Category is octet 9 in edition 3
      ''' and octet 11 in edition 4. Getters test for edition 3 and treat any other value as edition
      ''' 4.
      ''' </summary>
      Private _edition As BUFR_Edition
      Public ReadOnly Property Edition As BUFR_Edition
        Get
          Return _edition
        End Get
      End Property
      Private _octets As CLS_Octets
      ''' <summary>
      ''' Builds a blank section of the fixed size for the edition: 18 octets for edition 3, 23
      ''' otherwise. It writes that size into its own length field, zeroes the last octet, and
      ''' clears the master table, the update number and the optional-section flag.
      ''' </summary>
      Public Sub New(edition As BUFR_Edition)
        _edition = edition
        If edition = BUFR_Edition.Edition_3 Then
          _octets = New CLS_Octets(18)
          _octets(18) = 0
          Length_Of_Section = 18
        Else
          _octets = New CLS_Octets(23)
          _octets(23) = 0
          Length_Of_Section = 23
        End If
        Master_Table = 0
        Update_Sequence_Number = 0
        Optional_Section = False
      End Sub
      ''' <summary>
      ''' The section does not carry its edition, and local data makes any length possible, so the
      ''' edition comes from section 0.
      ''' </summary>
      Public Sub New(data As Byte(), edition As BUFR_Edition)
        _edition = edition
        _octets = New CLS_Octets(data)
      End Sub
      Public Property Length_Of_Section As Integer
        Get
          Return CInt(_octets.ReadNumberFromOctets(1, 3))
        End Get
        Set(value As Integer)
          _octets.WriteNumberToOctets(1, 3, value)
        End Set
      End Property
      Public Property Master_Table As Byte
        Get
          Return _octets(4)
        End Get
        Set(value As Byte)
          _octets(4) = value
        End Set
      End Property
      ''' <summary>
      ''' Edition 3 keeps sub-centre and centre in single octets 5 and 6. Edition 4 widens them to
      ''' 2-octet numbers and swaps their order: centre at 5–6, sub-centre at 7–8.
      ''' </summary>
      Public Property Originating_Or_Generating_Sub_Centre As Integer
        Get
          If Edition = BUFR_Edition.Edition_3 Then
            Return _octets(5)
          Else
            Return CInt(_octets.ReadNumberFromOctets(7, 2))
          End If
        End Get
        Set(value As Integer)
          If Edition = BUFR_Edition.Edition_3 Then
            _octets(5) = CByte(value)
          Else
            _octets.WriteNumberToOctets(7, 2, value)
          End If
        End Set
      End Property
      Public Property Originating_Or_Generating_Centre As Integer
        Get
          If Edition = BUFR_Edition.Edition_3 Then
            Return _octets(6)
          Else
            Return CInt(_octets.ReadNumberFromOctets(5, 2))
          End If
        End Get
        Set(value As Integer)
          ' CByte makes the edition-3 write throw for centres above 255, which the edition-4
          ' layout can hold.
          If Edition = BUFR_Edition.Edition_3 Then
            _octets(6) = CByte(value)
          Else
            _octets.WriteNumberToOctets(5, 2, value)
          End If
        End Set
      End Property
      Public Property Update_Sequence_Number As Byte
        Get
          If Edition = BUFR_Edition.Edition_3 Then
            Return _octets(7)
          Else
            Return _octets(9)
          End If
        End Get
        Set(value As Byte)
          If Edition = BUFR_Edition.Edition_3 Then
            _octets(7) = value
          Else
            _octets(9) = value
          End If
        End Set
      End Property
      ''' <summary>
      ''' If Bit counts bits from 1 across the buffer, (57−1)/8 = 7 whole octets come before bit 57,
      ''' making it the first bit of octet 8; likewise (73−1)/8 = 9 makes bit 73 the first bit of
      ''' octet 10.
      ''' </summary>
      Public Property Optional_Section As Boolean
        Get
          If Edition = BUFR_Edition.Edition_3 Then
            Return _octets.Bit(57)
          Else
            Return _octets.Bit(73)
          End If
        End Get
        Set(value As Boolean)
          If Edition = BUFR_Edition.Edition_3 Then
            _octets.Bit(57) = value
          Else
            _octets.Bit(73) = value
          End If
        End Set
      End Property
      Public Property Data_Category As Byte
        Get
          If Edition = BUFR_Edition.Edition_3 Then
            Return _octets(9)
          Else
            Return _octets(11)
          End If
        End Get
        Set(value As Byte)
          If Edition = BUFR_Edition.Edition_3 Then
            _octets(9) = value
          Else
            _octets(11) = value
          End If
        End Set
      End Property
      Public Property Local_Data_Sub_Category As Byte
        Get
          If Edition = BUFR_Edition.Edition_3 Then
            Return _octets(10)
          Else
            Return _octets(13)
          End If
        End Get
        Set(value As Byte)
          If Edition = BUFR_Edition.Edition_3 Then
            _octets(10) = value
          Else
            _octets(13) = value
          End If
        End Set
      End Property
      ''' <summary>
      ''' Edition 3 has no such octet: the getter returns 0 there, and the setter writes only when
      ''' the edition is exactly 4, so other values are dropped.
      ''' </summary>
      Public Property International_Data_Sub_Category_Edition4_Only As Byte
        Get
          If Edition = BUFR_Edition.Edition_3 Then
            Return 0
          Else
            Return _octets(12)
          End If
        End Get
        Set(value As Byte)
          If Edition = BUFR_Edition.Edition_4 Then
            _octets(12) = value
          End If
        End Set
      End Property
      Public Property Version_Number_Of_Master_Table As Byte
        Get
          If Edition = BUFR_Edition.Edition_3 Then
            Return _octets(11)
          Else
            Return _octets(14)
          End If
        End Get
        Set(value As Byte)
          If Edition = BUFR_Edition.Edition_3 Then
            _octets(11) = value
          Else
            _octets(14) = value
          End If
        End Set
      End Property
      Public Property Version_Number_Of_Local_Tables As Byte
        Get
          If Edition = BUFR_Edition.Edition_3 Then
            Return _octets(12)
          Else
            Return _octets(15)
          End If
        End Get
        Set(value As Byte)
          If Edition = BUFR_Edition.Edition_3 Then
            _octets(12) = value
          Else
            _octets(15) = value
          End If
        End Set
      End Property
      ''' <summary>
      ''' The setter writes only for edition 3, while the getter reads octet 13 for either edition.
      ''' </summary>
      Public Property Year_Of_Century_Edition3_Only As Byte
        Get
          Return _octets(13)
        End Get
        Set(value As Byte)
          If Edition = BUFR_Edition.Edition_3 Then
            _octets(13) = value
          End If
        End Set
      End Property
      ''' <summary>
      ''' Edition 4 stores the full year as a 2-octet number in octets 16–17. Edition 3 reads as 0
      ''' and ignores writes.
      ''' </summary>
      Public Property Year_4digits_Edition4_Only As Integer
        Get
          If Edition = BUFR_Edition.Edition_3 Then
            Return 0
          Else
            Return CInt(_octets.ReadNumberFromOctets(16, 2))
          End If
        End Get
        Set(value As Integer)
          If Edition = BUFR_Edition.Edition_4 Then
            _octets.WriteNumberToOctets(16, 2, value)
          End If
        End Set
      End Property
      ''' <summary>
      ''' From month onward, each edition-4 offset is the edition-3 offset plus 4: month 14→18, day
      ''' 15→19, hour 16→20, minute 17→21.
      ''' </summary>
      Public Property Month As Byte
        Get
          If Edition = BUFR_Edition.Edition_3 Then
            Return _octets(14)
          Else
            Return _octets(18)
          End If
        End Get
        Set(value As Byte)
          If Edition = BUFR_Edition.Edition_3 Then
            _octets(14) = value
          Else
            _octets(18) = value
          End If
        End Set
      End Property
      Public Property Day As Byte
        Get
          If Edition = BUFR_Edition.Edition_3 Then
            Return _octets(15)
          Else
            Return _octets(19)
          End If
        End Get
        Set(value As Byte)
          If Edition = BUFR_Edition.Edition_3 Then
            _octets(15) = value
          Else
            _octets(19) = value
          End If
        End Set
      End Property
      Public Property Hour As Byte
        Get
          If Edition = BUFR_Edition.Edition_3 Then
            Return _octets(16)
          Else
            Return _octets(20)
          End If
        End Get
        Set(value As Byte)
          If Edition = BUFR_Edition.Edition_3 Then
            _octets(16) = value
          Else
            _octets(20) = value
          End If
        End Set
      End Property
      Public Property Minute As Byte
        Get
          If Edition = BUFR_Edition.Edition_3 Then
            Return _octets(17)
          Else
            Return _octets(21)
          End If
        End Get
        Set(value As Byte)
          If Edition = BUFR_Edition.Edition_3 Then
            _octets(17) = value
          Else
            _octets(21) = value
          End If
        End Set
      End Property
      ''' <summary>
      ''' Seconds exist only in edition 4, at octet 22, just before the zeroed last octet 23 that
      ''' the constructor allocates.
      ''' </summary>
      Public Property Second_Edition4_Only As Byte
        Get
          If Edition = BUFR_Edition.Edition_3 Then
            Return 0
          Else
            Return _octets(22)
          End If
        End Get
        Set(value As Byte)
          If Edition = BUFR_Edition.Edition_4 Then
            _octets(22) = value
          End If
        End Set
      End Property

      ''' <summary>
      ''' Nothing is recomputed here, so the length field holds whatever the constructor or a caller
      ''' last wrote.
      ''' </summary>
      Public Function ToBinary() As Byte()
        Return _octets.Bytes
      End Function
    End Class

    Public Class CLS_Section_2
      Private _octets As CLS_Octets
      Public Sub New(Optional section_length As Integer = 4)
        ' Lengths below 4 are raised to 4, enough for the three length octets plus one more.
        If section_length < 4 Then section_length = 4
        _octets = New CLS_Octets(section_length)
        Length_Of_Section = section_length
      End Sub
      Public Sub New(data As Byte())
        _octets = New CLS_Octets(data)
      End Sub
      Public Property Length_Of_Section As Integer
        Get
          Return CInt(_octets.ReadNumberFromOctets(1, 3))
        End Get
        Set(value As Integer)
          _octets.WriteNumberToOctets(1, 3, value)
        End Set
      End Property
      ''' <summary>
      ''' Hands out the live buffer, so callers can fill local data in place. Replacing it does not
      ''' touch Length_Of_Section, which is then read from the new buffer.
      ''' </summary>
      Public Property Octets As CLS_Octets
        Get
          Return _octets
        End Get
        Set(value As CLS_Octets)
          _octets = value
        End Set
      End Property
      Public Function ToBinary() As Byte()
        Return _octets.Bytes
      End Function
    End Class

    Public Class CLS_Section_3
      Private _octets As CLS_Octets
      Public Sub New(Optional section_length As Integer = 7)
        ' The default of 7 octets holds the length (1–3), octet 4, the subset count (5–6) and the
        ' flag octet 7. Writing a 4-octet zero at octet 4 clears octets 4–7 before the observed
        ' flag is set.
        _octets = New CLS_Octets(section_length)
        _octets.WriteNumberToOctets(4, 4, 0L)
        Observed_Data = True
        Length_Of_Section = section_length
      End Sub
      Public Sub New(data As Byte())
        _octets = New CLS_Octets(data)
      End Sub
      Public Property Length_Of_Section As Integer
        Get
          Return CInt(_octets.ReadNumberFromOctets(1, 3))
        End Get
        Set(value As Integer)
          _octets.WriteNumberToOctets(1, 3, value)
        End Set
      End Property
      ''' <summary>
      ''' A 2-octet count, so only 0–65,535 subsets can be stored.
      ''' </summary>
      Public Property Number_Of_Data_Subsets As Integer
        Get
          Return CInt(_octets.ReadNumberFromOctets(5, 2))
        End Get
        Set(value As Integer)
          _octets.WriteNumberToOctets(5, 2, value)
        End Set
      End Property
      ''' <summary>
      ''' If Bit counts from 1, (49−1)/8 = 6 octets come first, so bit 49 is the first bit of octet
      ''' 7 and bit 50 its second.
      ''' </summary>
      Public Property Observed_Data As Boolean
        Get
          Return _octets.Bit(49)
        End Get
        Set(value As Boolean)
          _octets.Bit(49) = value
        End Set
      End Property
      Public Property Compressed_Data As Boolean
        Get
          Return _octets.Bit(50)
        End Get
        Set(value As Boolean)
          _octets.Bit(50) = value
        End Set
      End Property
      Public Property Octets As CLS_Octets
        Get
          Return _octets
        End Get
        Set(value As CLS_Octets)
          _octets = value
        End Set
      End Property
      Public Function ToBinary() As Byte()
        Return _octets.Bytes
      End Function
    End Class

    Public Class CLS_Section_4
      Private _octets As CLS_Octets
      Public Sub New(Optional section_length As Integer = 4)
        _octets = New CLS_Octets(section_length)
        ' With the default length of 4 there is room only for the length and this zeroed octet.
        _octets(4) = 0
        Length_Of_Section = section_length
      End Sub
      Public Sub New(data As Byte())
        _octets = New CLS_Octets(data)
      End Sub
      Public Property Length_Of_Section As Integer
        Get
          Return CInt(_octets.ReadNumberFromOctets(1, 3))
        End Get
        Set(value As Integer)
          _octets.WriteNumberToOctets(1, 3, value)
        End Set
      End Property
      Public Property Octets As CLS_Octets
        Get
          Return _octets
        End Get
        Set(value As CLS_Octets)
          _octets = value
        End Set
      End Property
      Public Function ToBinary() As Byte()
        Return _octets.Bytes
      End Function
    End Class

    Public Class CLS_Section_5
      Private _octets As CLS_Octets
      ''' <summary>
      ''' Always four octets holding the ASCII end marker "7777"; this class has no constructor from
      ''' received bytes.
      ''' </summary>
      Public Sub New()
        _octets = New CLS_Octets(4)
        _7777 = "7777".Select(Function(a) CByte(Asc(a))).ToArray
      End Sub
      Public Property _7777 As Byte()
        Get
          Return _octets.Octets(1, 4)
        End Get
        Set(value As Byte())
          _octets.Octets(1, 4) = value
        End Set
      End Property
      Public Function ToBinary() As Byte()
        Return _octets.Bytes
      End Function
    End Class

    ''' <summary>
    ''' Member values equal the edition numbers, so section 0's constructor writes 3 or 4 into octet
    ''' 8.
    ''' </summary>
    Public Enum BUFR_Edition
      Edition_3 = 3
      Edition_4 = 4
    End Enum
  End Class

  Partial Public Class CLS_BUOY_BUFR
    Private _bufr As CLS_BUFR_CODEC
    ''' <summary>
    ''' Reads Now separately for each date and time field. The centre and master-table version are
    ''' written as given, and seconds are not set for either edition.
    ''' </summary>
    Public Sub New(edition As CLS_BUFR_CODEC.BUFR_Edition)
      _bufr = New CLS_BUFR_CODEC(edition)
      _bufr.Section_1.Originating_Or_Generating_Centre = 117
      _bufr.Section_1.Version_Number_Of_Master_Table = 16
      ' Each year setter applies to its own edition only.
      _bufr.Section_1.Year_Of_Century_Edition3_Only = CByte(Now.Year Mod 100)
      _bufr.Section_1.Year_4digits_Edition4_Only = Now.Year
      _bufr.Section_1.Month = CByte(Now.Month)
      _bufr.Section_1.Day = CByte(Now.Day)
      ' TimeOfDay.Hours gives 0–23, the same value as Now.Hour.
      _bufr.Section_1.Hour = CByte(Now.TimeOfDay.Hours)
      _bufr.Section_1.Minute = CByte(Now.Minute)
      _bufr.Section_1.Optional_Section = False
      ' One subset of observed data, described by the single descriptor added below.
      _bufr.Section_3.Number_Of_Data_Subsets = 1
      _bufr.Section_3.Observed_Data = True
      Dim y As CLS_BUFR_CODEC.CLS_Descriptor = CLS_BUFR_CODEC.Create_Descriptor(3, 8, 8)
      _bufr.Descriptors.Add(y)
    End Sub
    ''' <summary>
    ''' Returns the live codec, so any edits made through it after construction appear in ToBinary.
    ''' </summary>
    Public Property BUFR As CLS_BUFR_CODEC
      Get
        Return _bufr
      End Get
      Set(value As CLS_BUFR_CODEC)
        _bufr = value
      End Set
    End Property
    Public Function ToBinary() As Byte()
      Return _bufr.ToBinary
    End Function
  End Class

End Module
