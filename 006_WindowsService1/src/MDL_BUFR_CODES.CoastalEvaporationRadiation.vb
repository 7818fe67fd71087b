' Exposes individual descriptors of a coastal SYNOP BUFR message (the evaporation and radiation
' parts of sequence 3 07 079) as named read/write properties on the shared _bufr tree. Each
' accessor walks the tree from the top by chained Item(F, X, Y, n) lookups: first the 3 07 079
' sequence, then, where needed, a nested 3 02 0xx sequence, and finally the element descriptor. No
' lookup result is cached, so every get or set walks the tree again and sees whatever _bufr
' currently holds. Setters replace the descriptor object at the final position, and leave the
' parent sequences in place.
Partial Public Module MDL_BUFR_CODES


    Partial Public Class CLS_SYNOP_COASTAL_BUFR


#Region " HELPER PROPERTIES "


#Region " 3 07 079 :  Coastal SYNOP (LQMN) (evaporation data) "


        ''' <summary>
        ''' Evaporation sits two levels deep, inside 3 02 044 under 3 07 079, so the getter and
        ''' setter both need the full three-step path; shortening it would address a different node.
        ''' </summary>
        Public Property Evaporation__or_evapotranspiration_307079_302044_013033() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 79, 1).Item(3, 2, 44, 1).Item(0, 13, 33, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 79, 1).Item(3, 2, 44, 1).Item(0, 13, 33, 1) = value
            End Set
        End Property


#End Region

#Region " 3 07 079 :  Coastal SYNOP (LQMN) (radiation data) "

        ''' <summary>
        ''' Unlike most properties here, this replication factor 0 31 001 is looked up directly
        ''' under 3 07 079 with no intermediate 3 02 0xx sequence.
        ''' </summary>
        Public Property Delayed_descriptor_replication_factor_307079_031001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 79, 1).Item(0, 31, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 79, 1).Item(0, 31, 1, 1) = value
            End Set
        End Property


        ''' <summary>
        ''' This and the next five properties share the parent path 3 07 079 then 3 02 045; only the
        ''' final element triple differs, so changing that parent path would need the same edit in
        ''' all six.
        ''' </summary>
        Public Property Time_period_in_hours_307079_302045_004024_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 79, 1).Item(3, 2, 45, 1).Item(0, 4, 24, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 79, 1).Item(3, 2, 45, 1).Item(0, 4, 24, 1) = value
            End Set
        End Property


        ''' <summary>
        ''' Same path as the time period above, ending at element 0 14 002.
        ''' </summary>
        Public Property Long_wave_radiation_integrated_over_period_specified_307079_302045_014002_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 79, 1).Item(3, 2, 45, 1).Item(0, 14, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 79, 1).Item(3, 2, 45, 1).Item(0, 14, 2, 1) = value
            End Set
        End Property


        Public Property Short_wave_radiation_integrated_over_period_specified_307079_302045_014004_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 79, 1).Item(3, 2, 45, 1).Item(0, 14, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 79, 1).Item(3, 2, 45, 1).Item(0, 14, 4, 1) = value
            End Set
        End Property


        Public Property Net_radiation_integrated_over_period_specified_307079_302045_014016_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 79, 1).Item(3, 2, 45, 1).Item(0, 14, 16, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 79, 1).Item(3, 2, 45, 1).Item(0, 14, 16, 1) = value
            End Set
        End Property


        ''' <summary>
        ''' The high-accuracy solar radiation elements 0 14 028, 0 14 029 and 0 14 030 are siblings
        ''' under the same 3 02 045 node.
        ''' </summary>
        Public Property Global_solar_radiation___high_accuracy___integrated_over_period_specified_307079_302045_014028_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 79, 1).Item(3, 2, 45, 1).Item(0, 14, 28, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 79, 1).Item(3, 2, 45, 1).Item(0, 14, 28, 1) = value
            End Set
        End Property


        Public Property Diffuse_solar_radiation___high_accuracy___integrated_over_period_specified_307079_302045_014029_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 79, 1).Item(3, 2, 45, 1).Item(0, 14, 29, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 79, 1).Item(3, 2, 45, 1).Item(0, 14, 29, 1) = value
            End Set
        End Property


        Public Property Direct_solar_radiation___high_accuracy___integrated_over_period_specified_307079_302045_014030_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 79, 1).Item(3, 2, 45, 1).Item(0, 14, 30, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 79, 1).Item(3, 2, 45, 1).Item(0, 14, 30, 1) = value
            End Set
        End Property


        ''' <summary>
        ''' The last argument of 6 in the lookup picks one entry among several carrying triple 0 31
        ''' 000 under 3 07 079, rather than the first one.
        ''' </summary>
        Public Property Short_delayed_descriptor_replication_factor_307079_031000iiiiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 79, 1).Item(0, 31, 0, 6)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 79, 1).Item(0, 31, 0, 6) = value
            End Set
        End Property


        ''' <summary>
        ''' Under 3 02 046 the triple 0 04 024 appears twice. This property takes the entry with
        ''' last argument 1, and the next property takes the entry with 2, so the two must not be
        ''' swapped.
        ''' </summary>
        Public Property Time_period_or_displacement_307079_302046_004024i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 79, 1).Item(3, 2, 46, 1).Item(0, 4, 24, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 79, 1).Item(3, 2, 46, 1).Item(0, 4, 24, 1) = value
            End Set
        End Property


        ''' <summary>
        ''' Reads and writes the second 0 04 024 entry under 3 02 046, distinct from the first even
        ''' though the F-X-Y triple is identical.
        ''' </summary>
        Public Property Time_period_or_displacement___see_Note_3___307079_302046_004024ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 79, 1).Item(3, 2, 46, 1).Item(0, 4, 24, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 79, 1).Item(3, 2, 46, 1).Item(0, 4, 24, 2) = value
            End Set
        End Property


        ''' <summary>
        ''' Temperature change is the element under the same 3 02 046 node as the two time period
        ''' entries above.
        ''' </summary>
        Public Property Temperature_change_over_period_specified_307079_302046_012049_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 79, 1).Item(3, 2, 46, 1).Item(0, 12, 49, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 79, 1).Item(3, 2, 46, 1).Item(0, 12, 49, 1) = value
            End Set
        End Property


#End Region


#End Region

    End Class

End Module
