' Encodes a BUFR message by turning a list of top-level descriptors, each holding values per
' subset, into the octets of sections 0 to 5. ToBinary first writes each descriptor as a 16-bit
' code into section 3. It then walks the descriptor tree in _add_Data, which expands replications
' and sequences and passes each element to _write_data, where it is bit-packed into section 4
' using the scale, reference and width from TBL_B2. Section lengths and the total length are set
' only after that, and the result is cached, so descriptors and values must be in place before the
' first ToBinary call. CLS_Octets gives 1-based octet and bit access, and CLS_Descriptor holds an
' F-X-Y code, its expanded children and its indexed values.
Partial Public Module MDL_BUFR_CODES
    Partial Public Class CLS_BUFR_CODEC
        Private _edition As BUFR_Edition
        Private _section_0 As CLS_Section_0
        Private _section_1 As CLS_Section_1
        Private _section_2 As CLS_Section_2
        Private _section_3 As CLS_Section_3
        Private _section_4 As CLS_Section_4
        Private _section_5 As CLS_Section_5

        ''' <summary>
        ''' Holds top-level descriptors only; sequence members live in each descriptor's Children,
        ''' and only these top-level entries are written to section 3.
        ''' </summary>
        Private _descriptors As New List(Of CLS_Descriptor)
        ''' <summary>
        ''' Holds the message from the first successful ToBinary call; while it is set, later calls
        ''' return it unchanged even if sections, descriptors or values have been modified since.
        ''' </summary>
        Private _built As Byte()

        Public ReadOnly Property Edition() As BUFR_Edition
            Get
                Return _edition
            End Get
        End Property
        Public Property Section_0() As CLS_Section_0
            Get
                Return _section_0
            End Get
            Set(ByVal value As CLS_Section_0)
                _section_0 = value
            End Set
        End Property
        Public Property Section_1() As CLS_Section_1
            Get
                Return _section_1
            End Get
            Set(ByVal value As CLS_Section_1)
                _section_1 = value
            End Set
        End Property
        Public Property Section_2() As CLS_Section_2
            Get
                Return _section_2
            End Get
            Set(ByVal value As CLS_Section_2)
                _section_2 = value
            End Set
        End Property
        Public Property Section_3() As CLS_Section_3
            Get
                Return _section_3
            End Get
            Set(ByVal value As CLS_Section_3)
                _section_3 = value
            End Set
        End Property
        Public Property Section_4() As CLS_Section_4
            Get
                Return _section_4
            End Get
            Set(ByVal value As CLS_Section_4)
                _section_4 = value
            End Set
        End Property
        Public Property Section_5() As CLS_Section_5
            Get
                Return _section_5
            End Get
            Set(ByVal value As CLS_Section_5)
                _section_5 = value
            End Set
        End Property

        Public Property Descriptors() As List(Of CLS_Descriptor)
            Get
                Return _descriptors
            End Get
            Set(ByVal value As List(Of CLS_Descriptor))
                _descriptors = value
            End Set
        End Property

        ''' <summary>
        ''' Selects the order-th (1-based) top-level descriptor matching F, X and Y; with fewer
        ''' matches the list indexer throws. The setter puts the new descriptor at the position
        ''' IndexOf finds for that match.
        ''' </summary>
        Default Public Property Item(ByVal F As Integer, ByVal X As Integer, ByVal Y As Integer, Optional ByVal order As Integer = 1) As CLS_Descriptor
            Get
                Return _descriptors.FindAll(Function(d As CLS_Descriptor) d.F = F AndAlso d.Y = Y AndAlso d.X = X)(order - 1)
            End Get
            Set(ByVal value As CLS_Descriptor)
                Dim d As CLS_Descriptor = _descriptors.FindAll(Function(d2 As CLS_Descriptor) d2.F = F AndAlso d2.Y = Y AndAlso d2.X = X)(order - 1)
                _descriptors(_descriptors.IndexOf(d)) = value
            End Set
        End Property

        ''' <summary>
        ''' Only sections 0 and 1 depend on the edition; sections 2 to 4 grow later as ToBinary
        ''' appends descriptors and data to them.
        ''' </summary>
        Public Sub New(ByVal edition As BUFR_Edition)
            _edition = edition

            _section_0 = New CLS_Section_0(_edition)
            _section_1 = New CLS_Section_1(_edition)
            _section_2 = New CLS_Section_2(4)
            _section_3 = New CLS_Section_3(7)
            _section_4 = New CLS_Section_4(4)
            _section_5 = New CLS_Section_5
        End Sub

        ''' <summary>
        ''' Concatenates sections 0, 1, optionally 2, then 3, 4 and 5, after fixing each variable
        ''' section's length from its octet count.
        ''' </summary>
        Public Function ToBinary() As Byte()
            Dim _binary As New List(Of Byte)

            ' Descriptors go into section 3 before the data goes into section 4. Both are appended
            ' to the existing octets, so a codec builds its message once and later calls return it.
            If _built IsNot Nothing Then Return _built
            Call _add_Descriptors()
            ' The top-level call uses the subset count as the replication and 1 as
            ' replication_index, so the value index passed down is the subset number 1, 2, and so
            ' on.
            Call _add_Data(_descriptors, _section_3.Number_Of_Data_Subsets)

            ' Edition 3 needs sections 2, 3 and 4 to hold an even number of octets, so one zero
            ' octet is added to a section whose count is odd.
            If _edition = BUFR_Edition.Edition_3 AndAlso _section_2.Octets.Count Mod 2 = 1 Then _section_2.Octets.AppendZeroOctets(1)
            If _edition = BUFR_Edition.Edition_3 AndAlso _section_3.Octets.Count Mod 2 = 1 Then _section_3.Octets.AppendZeroOctets(1)
            If _edition = BUFR_Edition.Edition_3 AndAlso _section_4.Octets.Count Mod 2 = 1 Then _section_4.Octets.AppendZeroOctets(1)

            ' Lengths are read after padding, so they include any added zero octet.
            _section_2.Length_Of_Section = _section_2.Octets.Count
            _section_3.Length_Of_Section = _section_3.Octets.Count
            _section_4.Length_Of_Section = _section_4.Octets.Count

            ' The 8 and 4 are the fixed sizes of sections 0 and 5, and section 2 counts only when
            ' section 1 flags it. Example: section 1 of 22 octets, no section 2, section 3 of 10
            ' and section 4 of 6 gives 8 + 22 + 10 + 6 + 4 = 50.
            If _section_1.Optional_Section Then
                _section_0.MessageLength = 8 + Section_1.Length_Of_Section + _section_2.Length_Of_Section + _section_3.Length_Of_Section + _section_4.Length_Of_Section + 4
            Else
                _section_0.MessageLength = 8 + Section_1.Length_Of_Section + _section_3.Length_Of_Section + _section_4.Length_Of_Section + 4
            End If

            _binary.AddRange(_section_0.ToBinary)
            _binary.AddRange(_section_1.ToBinary)
            ' Uses the same condition as the length sum, so the declared length matches the bytes
            ' written.
            If _section_1.Optional_Section Then _binary.AddRange(_section_2.ToBinary)
            _binary.AddRange(_section_3.ToBinary)
            _binary.AddRange(_section_4.ToBinary)
            _binary.AddRange(_section_5.ToBinary)

            _built = _binary.ToArray
            Return _built
        End Function

        ''' <summary>
        ''' Appends each top-level descriptor as two big-endian octets in list order; the children
        ''' of a sequence descriptor are not written separately.
        ''' </summary>
        Private Sub _add_Descriptors()
            For i As Integer = 0 To _descriptors.Count - 1
                _section_3.Octets.AppendZeroOctets(2)
                ' Passing Count - 1 as the 1-based start selects the two octets just appended. For
                ' example, 3 01 011 encodes as 3 * 16384 + 1 * 256 + 11 = 49419, which is written
                ' as C1 0B hex.
                _section_3.Octets.WriteNumberToOctets(_section_3.Octets.Count - 1, 2, _descriptors(i).ToNumber)
            Next

            _section_3.Length_Of_Section = _section_3.Octets.Count
        End Sub

        ''' <summary>
        ''' Packs one value of an element descriptor into section 4, directly after the last used
        ''' bit. free_bits is the number of unused bits left at the end of the last octet; it is
        ''' passed ByRef so the caller's running count is ready for the next field. index selects
        ''' which stored value of the descriptor is written.
        ''' </summary>
        Private Sub _write_data(ByVal descriptor As CLS_Descriptor, ByRef free_bits As Integer, ByVal index As Integer)
            Dim bits_count As Integer
            Dim fbits_count As Integer

            ' The matching TBL_B2 row supplies these columns: 4 is the unit text checked for CCITT
            ' or IA5, 5 the scale, 6 the reference and 7 the width in bits. If no row matches,
            ' Find returns Nothing and the first member access inside the With throws.
            With TBL_B2.Find(Function(e As IEnumerable(Of String)) Val(e(0)) = descriptor.F AndAlso Val(e(1)) = descriptor.X AndAlso Val(e(2)) = descriptor.Y)
                Dim _type As String = .ToArray()(4)
                Dim _scale As Integer = Val(.ToArray()(5))
                Dim _reference As Integer = Val(.ToArray()(6))
                bits_count = Val(.ToArray()(7))

                ' Counts the new octets needed beyond the free bits. A 12-bit field with 0 bits
                ' free needs (12 - 0 - 1) \ 8 + 1 = 2; a 7-bit field with 4 bits free needs (7 - 4
                ' - 1) \ 8 + 1 = 1.
                fbits_count = Math.Max(0, (bits_count - free_bits - 1) \ 8 + 1)
                _section_4.Octets.AppendZeroOctets(fbits_count)

                Dim _value As Object = descriptor.Value(index)
                ' A missing value is written as all ones over the full width, except for class 31
                ' descriptors (F = 0, X = 31), whose bits are left at zero.
                If _value Is Nothing Then
                    If descriptor.F <> 0 OrElse descriptor.X <> 31 Then
                        For i As Integer = 1 To bits_count
                            ' Count * 8 - fbits_count * 8 - free_bits is the last bit already used
                            ' before this field, so adding i steps through the field. Example:
                            ' section 4 with 4 octets and no free bits gets 2 new octets for a
                            ' 12-bit field, so 6 * 8 - 16 - 0 = 32 and the field fills bits 33 to
                            ' 44.
                            _section_4.Octets.WriteNumberToBits(_section_4.Octets.Count * 8 - fbits_count * 8 - free_bits + i, 1, 1)
                        Next
                    End If

                ElseIf (_type.Contains("CCITT") OrElse _type.Contains("IA5")) AndAlso TypeOf _value Is String Then
                    ' Each character becomes one 8-bit code from Asc. Bits after the string, up to
                    ' the field width, stay zero; a longer string is cut at the width.
                    For i As Integer = 0 To Math.Min(CStr(_value).Length, bits_count \ 8) - 1
                        _section_4.Octets.WriteNumberToBits(_section_4.Octets.Count * 8 - fbits_count * 8 - free_bits + 1 + i * 8, 8, Asc(_value(i)))
                    Next

                Else
                    ' Stored as round(value * 10 ^ scale) - reference. For example, 12.34 with
                    ' scale 1 and reference 0 gives 123, and -5 with scale 0 and reference -40
                    ' gives 35.
                    _section_4.Octets.WriteNumberToBits(_section_4.Octets.Count * 8 - fbits_count * 8 - free_bits + 1, bits_count, (Math.Round(Val(_value) * 10 ^ _scale, MidpointRounding.AwayFromZero) - _reference))
                End If
            End With

            ' Gives the bits left over after this field: 0 + 2 * 8 - 12 = 4 in the 12-bit example,
            ' and the next field starts in those bits.
            free_bits = free_bits + (fbits_count * 8 - bits_count)
        End Sub

        ''' <summary>
        ''' Walks the descriptors in order, replication times, writing each element and recursing
        ''' for replications and sequences. Each pass uses the value index (replication_index - 1) *
        ''' replication + i1. At the top level that is the subset number; inside a replication of r
        ''' repeats during pass k it is (k - 1) * r + i1, so pass 2 with r = 3 uses indexes 4, 5 and
        ''' 6.
        ''' </summary>
        Private Sub _add_Data(ByVal descriptors As List(Of CLS_Descriptor), Optional ByVal replication As Integer = 1, Optional ByVal replication_index As Integer = 1)
            ' Static keeps free_bits across the recursive calls on this instance, so each field
            ' continues packing where the previous one ended. It is not reset here, and ToBinary
            ' reaches this method only while _built is Nothing.
            Static free_bits As Integer = 0

            For i1 As Integer = 1 To replication
                For i2 As Integer = 0 To descriptors.Count - 1
                    With descriptors(i2)
                        Select Case .F
                            Case 0 ' Element Descriptor --> Write Value!
                                Call _write_data(descriptors(i2), free_bits, (replication_index - 1) * replication + i1)

                            Case 1 ' Replication Descriptor
                                ' X is how many of the following descriptors are repeated, and Y
                                ' is how many times.
                                Dim d As Integer = .X
                                Dim r As Integer = .Y

                                ' Y = 0 means the count comes from the next descriptor, read from
                                ' the value it writes here. That factor is also written as data.
                                If r = 0 Then
                                    i2 = i2 + 1
                                    ' The factor is read at the same index the data will use. A
                                    ' Nothing value converts to 0, so there are no repetitions;
                                    ' for a class 31 factor, the bits _write_data leaves then stay
                                    ' zero.
                                    r = descriptors(i2).Value((replication_index - 1) * replication + i1)

                                    Call _write_data(descriptors(i2), free_bits, (replication_index - 1) * replication + i1)
                                End If

                                ' The d descriptors after i2 form the repeated group, and i2 then
                                ' skips past them so they are not also written once at this level.
                                ' GetRange throws if fewer than d descriptors follow.
                                Call _add_Data(descriptors.GetRange(i2 + 1, d), r, (replication_index - 1) * replication + i1)
                                i2 = i2 + d

                            ' Operators are not applied here, so they change neither the width nor
                            ' the scale of later fields.
                            Case 2 ' Operator Descriptor --> Nothing to do!
                            Case 3 ' Sequence Descriptor
                                ' Children are written with replication 1, which keeps the
                                ' sequence's own value index: (k - 1) * 1 + 1 = k.
                                Call _add_Data(.Children, 1, (replication_index - 1) * replication + i1)
                        End Select
                    End With
                Next
            Next
        End Sub

        ''' <summary>
        ''' For F = 3, column 2 of the TBL_D2 row matching X and Y gives the key of the TBL_D3 rows
        ''' listing the members, each as space-separated text "F X Y". Each member is created
        ''' recursively, so nested sequences are expanded to any depth, and every child gets r as
        ''' its Parent.
        ''' </summary>
        Public Shared Function Create_Descriptor(ByVal F As Integer, ByVal X As Integer, ByVal Y As Integer) As CLS_Descriptor
            Dim r As New CLS_Descriptor() With {
                .F = F,
                .X = X,
                .Y = Y
                }
            If F = 3 Then
                'F=3 (Descriptor is a Sequence Descriptor)
                Dim F_ As Integer = Val(TBL_D2.Find(Function(e As IEnumerable(Of String)) Val(e(0)) = X AndAlso Val(e(1)) = Y)(2))

                Dim d3 As List(Of IEnumerable(Of String)) = TBL_D3.FindAll(Function(d3_ As IEnumerable(Of String)) Val(d3_(0)) = F_)
                For i As Integer = 0 To d3.Count - 1
                    Dim dtemp As CLS_Descriptor = Create_Descriptor(Val(d3(i)(1).Split(" ")(0)), Val(d3(i)(1).Split(" ")(1)), Val(d3(i)(1).Split(" ")(2)))
                    dtemp.Parent = r
                    r.Children.Add(dtemp)
                Next
            End If

            Return r
        End Function

#Region "Subordinates"
        ''' <summary>
        ''' A growable byte buffer with 1-based octet indexes and 1-based bit indexes, where bit 1
        ''' is the most significant bit of octet 1; the number readers and writers are all
        ''' big-endian.
        ''' </summary>
        Public Class CLS_Octets
            Private _octets As List(Of Byte)

            Public Sub New(ByVal length As Integer)
                _octets = Enumerable.Repeat(CByte(&H0), length).ToList
            End Sub
            Public Sub New(ByVal data As Byte())
                _octets = data.ToList
            End Sub

            Default Public Property Octet(ByVal index As Integer) As Byte
                Get
                    Return _octets(index - 1)
                End Get
                Set(ByVal value As Byte)
                    _octets(index - 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Reads count octets as a big-endian unsigned number; octets 01 02 give 1 * 256 + 2 =
            ''' 258.
            ''' </summary>
            Public Function ReadNumberFromOctets(ByVal starting_index As Integer, ByVal count As Integer) As Long
                Dim _value As Long = 0

                For i As Integer = starting_index - 1 To starting_index + count - 2
                    _value = _value * 256 + _octets(i)
                Next

                Return _value
            End Function
            ''' <summary>
            ''' The setter copies value(0) through value(count - 1) into the range, so value must
            ''' hold at least count bytes.
            ''' </summary>
            Public Property Octets(ByVal starting_index As Integer, ByVal count As Integer) As Byte()
                Get
                    Return _octets.GetRange(starting_index - 1, count).ToArray
                End Get
                Set(ByVal value As Byte())
                    For i As Integer = starting_index - 1 To starting_index + count - 2
                        _octets(i) = value(i - starting_index + 1)
                    Next
                End Set
            End Property
            ''' <summary>
            ''' Fills the range from its last octet backward, taking the low byte each time, so 258
            ''' in 2 octets becomes 01 02; any part of number beyond count octets is dropped.
            ''' </summary>
            Public Sub WriteNumberToOctets(ByVal starting_index As Integer, ByVal count As Integer, ByVal number As Long)
                For i As Integer = starting_index + count - 2 To starting_index - 1 Step -1
                    _octets(i) = (number Mod 256)
                    number \= 256
                Next
            End Sub

            ''' <summary>
            ''' Bit i maps to octet (i - 1) \ 8 with mask 2 ^ (7 - (i - 1) Mod 8), so bit 9 is the
            ''' top bit (mask 128) of the second octet.
            ''' </summary>
            Public Property Bit(ByVal index As Integer) As Boolean
                Get
                    Return _octets((index - 1) \ 8) And 2 ^ (7 - (index - 1) Mod 8)
                End Get
                Set(ByVal value As Boolean)
                    If value Then
                        _octets((index - 1) \ 8) = _octets((index - 1) \ 8) Or 2 ^ (7 - (index - 1) Mod 8)
                    Else
                        _octets((index - 1) \ 8) = _octets((index - 1) \ 8) And (255 - 2 ^ (7 - (index - 1) Mod 8))
                    End If
                End Set
            End Property
            ''' <summary>
            ''' Reads the bits most significant first, so bits holding 1, 0, 1 give 5.
            ''' </summary>
            Public Function ReadNumberFromBits(ByVal starting_index As Integer, ByVal count As Integer) As Long
                Dim _value As Long = 0

                For i As Integer = starting_index To starting_index + count - 1
                    _value = _value * 2
                    If Bit(i) Then _value = _value + 1
                Next

                Return _value
            End Function
            ''' <summary>
            ''' Fills the range from its last bit backward with successive low bits of number, so
            ''' the value ends up most significant first; writing 5 in 3 bits sets 1, 0, 1. Any part
            ''' above count bits is dropped.
            ''' </summary>
            Public Sub WriteNumberToBits(ByVal starting_index As Integer, ByVal count As Integer, ByVal number As Long)
                For i As Integer = starting_index + count - 1 To starting_index Step -1
                    Bit(i) = number Mod 2
                    number \= 2
                Next
            End Sub

            ''' <summary>
            ''' New octets start at zero, and _write_data relies on that: bits of a field it does
            ''' not write, such as those after a short string, stay zero.
            ''' </summary>
            Public Sub AppendZeroOctets(ByVal octets_count As Integer)
                _octets.AddRange(Enumerable.Repeat(CByte(&H0), octets_count))
            End Sub
            Public ReadOnly Property Count() As Integer
                Get
                    Return _octets.Count
                End Get
            End Property
            ''' <summary>
            ''' ToArray returns a copy, so changes to the array do not reach the buffer.
            ''' </summary>
            Public ReadOnly Property Bytes() As Byte()
                Get
                    Return _octets.ToArray
                End Get
            End Property
        End Class

        Partial Public Class CLS_Descriptor
            ''' <summary>
            ''' F, X and Y are the three parts of the descriptor code; _add_Data chooses its action
            ''' from F.
            ''' </summary>
            Private _F As Integer
            Private _X As Integer
            Private _Y As Integer

            Private _Parent As CLS_Descriptor
            ''' <summary>
            ''' Create_Descriptor fills this for sequence descriptors, and _add_Data writes these
            ''' members in place of the sequence itself.
            ''' </summary>
            Private _Children As New List(Of CLS_Descriptor)

            Public Property F() As Integer
                Get
                    Return _F
                End Get
                Set(ByVal value As Integer)
                    _F = value
                End Set
            End Property
            Public Property X() As Integer
                Get
                    Return _X
                End Get
                Set(ByVal value As Integer)
                    _X = value
                End Set
            End Property
            Public Property Y() As Integer
                Get
                    Return _Y
                End Get
                Set(ByVal value As Integer)
                    _Y = value
                End Set
            End Property

            Public Property Parent() As CLS_Descriptor
                Get
                    Return _Parent
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _Parent = value
                End Set
            End Property
            Public Property Children() As List(Of CLS_Descriptor)
                Get
                    Return _Children
                End Get
                Set(ByVal value As List(Of CLS_Descriptor))
                    _Children = value
                End Set
            End Property
            Default Public Property Item(ByVal index As Integer) As CLS_Descriptor
                Get
                    Return _Children(index - 1)
                End Get
                Set(ByVal nchild As CLS_Descriptor)
                    _Children(index - 1) = nchild
                End Set
            End Property
            ''' <summary>
            ''' Works like the codec's Item by F, X, Y and order, but searches this descriptor's
            ''' Children.
            ''' </summary>
            Default Public Property Item(ByVal F As Integer, ByVal X As Integer, ByVal Y As Integer, Optional ByVal order As Integer = 1) As CLS_Descriptor
                Get
                    Return _Children.FindAll(Function(d As CLS_Descriptor) d.F = F AndAlso d.Y = Y AndAlso d.X = X)(order - 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    Dim d As CLS_Descriptor = _Children.FindAll(Function(d2 As CLS_Descriptor) d2.F = F AndAlso d2.Y = Y AndAlso d2.X = X)(order - 1)
                    _Children(_Children.IndexOf(d)) = value
                End Set
            End Property

            ''' <summary>
            ''' Values are keyed by n * VPREFIX + index. The first value stored for an index sits at
            ''' VPREFIX + index, and each one appended after it takes the next multiple, so index 3
            ''' set three times uses keys 100003, 200003 and 300003. Key Mod VPREFIX recovers the
            ''' index only for indexes below VPREFIX.
            ''' </summary>
            Private Const VPREFIX As Integer = 100000
            Private _values As New Dictionary(Of Integer, Object)
            ''' <summary>
            ''' The getter returns only the value at VPREFIX + index, which is the first one stored.
            ''' It returns Nothing when that key is absent, since FirstOrDefault then yields an
            ''' empty pair. Setting an index that already holds a value appends instead of
            ''' replacing.
            ''' </summary>
            Public Property Value(Optional ByVal _index As Integer = 1) As Object
                Get
                    If _values.Count = 0 Then
                        Return Nothing
                    Else
                        ' _max is 0 only when the index part of every key is 0, and then Nothing
                        ' is returned for any index.
                        Dim _max As Integer = _values.Max(Function(v As KeyValuePair(Of Integer, Object)) v.Key Mod VPREFIX)
                        If _max = 0 Then
                            Return Nothing
                        Else
                            Dim _value As KeyValuePair(Of Integer, Object) = _values.FirstOrDefault(Function(v As KeyValuePair(Of Integer, Object)) v.Key = VPREFIX + _index)
                            Return _value.Value
                        End If
                    End If
                End Get
                Set(ByVal value As Object)
                    If _values.ContainsKey(VPREFIX + _index) Then
                        _values.Add(_values.Keys.Where(Function(k As Integer) k Mod VPREFIX = _index).Max + VPREFIX, value)
                    Else
                        _values.Add(VPREFIX + _index, value)
                    End If
                End Set
            End Property
            ''' <summary>
            ''' Uses the same storage as Value(index). When the index already holds a value, append
            ''' False overwrites that first value, while True keeps it and adds the new one under
            ''' the next multiple.
            ''' </summary>
            Public Property Value(ByVal _index As Integer, ByVal append As Boolean) As Object
                Get
                    If _values.Count = 0 Then
                        Return Nothing
                    Else
                        Dim _max As Integer = _values.Max(Function(v As KeyValuePair(Of Integer, Object)) v.Key Mod VPREFIX)
                        If _max = 0 Then
                            Return Nothing
                        Else
                            Dim _value As KeyValuePair(Of Integer, Object) = _values.FirstOrDefault(Function(v As KeyValuePair(Of Integer, Object)) v.Key = VPREFIX + _index)
                            Return _value.Value
                        End If
                    End If
                End Get
                Set(ByVal value As Object)
                    If _values.ContainsKey(VPREFIX + _index) Then
                        If append Then
                            _values.Add(_values.Keys.Where(Function(k As Integer) k Mod VPREFIX = _index).Max + VPREFIX, value)
                        Else
                            _values(VPREFIX + _index) = value
                        End If
                    Else
                        _values.Add(VPREFIX + _index, value)
                    End If
                End Set
            End Property
            ''' <summary>
            ''' Packs F into the top 2 bits, X into the next 6 and Y into the low 8 of a 16-bit
            ''' code; 0 01 001 gives 256 + 1 = 257.
            ''' </summary>
            Public Function ToNumber() As Integer
                Return _F * (2 ^ 14) + _X * (2 ^ 8) + _Y
            End Function
            ''' <summary>
            ''' Scale and reference come from columns 5 and 6 of the TBL_B2 row, the same columns
            ''' _write_data uses; First throws when no row matches.
            ''' </summary>
            Public Function GetScale() As Integer
                Return Val(TBL_B2.First(Function(e As IEnumerable(Of String)) Val(e(0)) = F AndAlso Val(e(1)) = X AndAlso Val(e(2)) = Y)(5))
            End Function
            Public Function GetReference() As Double
                Return Val(TBL_B2.First(Function(e As IEnumerable(Of String)) Val(e(0)) = F AndAlso Val(e(1)) = X AndAlso Val(e(2)) = Y)(6))
            End Function
        End Class
#End Region
    End Class
End Module
