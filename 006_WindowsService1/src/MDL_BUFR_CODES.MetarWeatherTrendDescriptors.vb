' Gives named get/set access to single element descriptors inside a BUFR descriptor tree held in
' _bufr, covering the 3 07 051 sequence and the sequences nested in it. Each property walks a
' chain of four-argument Item lookups from the root sequence down to one element. The first three
' arguments spell a descriptor code as F, X and Y, and the fourth picks which occurrence of that
' code under the current parent is meant. Getters return the descriptor at the end of the chain,
' and setters assign one into that same position. The only shared state is _bufr, which must be
' set before any property is used.
Partial Public Module MDL_BUFR_CODES
    Partial Public Class CLS_METAR_BUFR
        ''' <summary>
        ''' Starting point of every lookup in this file. Dim makes it private to the class. Each
        ''' accessor dereferences it without a check, so if it is still Nothing, every get or set
        ''' here throws NullReferenceException.
        ''' </summary>
        Dim _bufr As CLS_BUFR_CODEC

        'MF 3 07 051
        Public Property Number_of_replication___up_to_2___307051_307046_031001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The path spells descriptor codes group by group. 307051 becomes Item(3, 7, 51,
                ' 1), 307046 becomes Item(3, 7, 46, 1), and 031001 becomes Item(0, 31, 1, 1), with
                ' the trailing 1 choosing the first occurrence at each level.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 46, 1).Item(0, 31, 1, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Writes through the same three-step chain as the getter. The value therefore
                ' lands on the 0 31 001 owned by the 3 07 046 node, not on the one that 3 07 051
                ' holds directly (see the Replication_count property further down).
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 46, 1).Item(0, 31, 1, 1) = Value
            End Set
        End Property
        ''' <summary>
        ''' Getter and setter repeat the same path literally. When a path is changed, both must be
        ''' edited together, or the property will read one node and write another.
        ''' </summary>
        Public Property Bearing_or_azimuth___direction_of_minimum_visibility_observed___307051_307046_005021_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Only occurrence 1 of 3 07 046 is ever passed. Any further instance of this
                ' element under another occurrence index cannot be reached through these
                ' properties.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 46, 1).Item(0, 5, 21, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 46, 1).Item(0, 5, 21, 1) = Value
            End Set
        End Property
        ''' <summary>
        ''' Sits in the same 3 07 046 group as the bearing above, differing only in the final X and
        ''' Y (20, 59).
        ''' </summary>
        Public Property Minimum_visibility_307051_307046_020059_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 46, 1).Item(0, 20, 59, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 46, 1).Item(0, 20, 59, 1) = Value
            End Set
        End Property

        'MF 3 07 051
        'SUB: RWY, RVR, Tendency (1 RVR)
        Public Property Number_of_replication___up_to_4___307051_307013_031001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' This 0 31 001 belongs to the 3 07 013 group. It is distinct from the count in 3
                ' 07 046 only because the second lookup uses Y = 13 instead of 46. The limit of
                ' four in the name is not checked here.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 13, 1).Item(0, 31, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 13, 1).Item(0, 31, 1, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' 0 01 064 is addressed as occurrence 1 of 3 07 013. The same code inside 3 07 050 further
        ''' down is a different node because its parent differs.
        ''' </summary>
        Public Property Runway_designator_307051_307013_001064_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 13, 1).Item(0, 1, 64, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 13, 1).Item(0, 1, 64, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The i and ii suffixes in these names track the fourth argument: i passes 1 and ii passes
        ''' 2, so both 0 08 014 entries of 3 07 013 can be reached.
        ''' </summary>
        Public Property Qualification_for_runway_visual_range_307051_307013_008014i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 13, 1).Item(0, 8, 14, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 13, 1).Item(0, 8, 14, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' First 0 20 061 in 3 07 013. Its twin with occurrence 2 follows two properties later.
        ''' </summary>
        Public Property Runway_visual_range_307051_307013_020061i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 13, 1).Item(0, 20, 61, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 13, 1).Item(0, 20, 61, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Same element code as the 008014i property, but Item(0, 8, 14, 2) selects the second
        ''' occurrence. Swapping the 1 and 2 between the two properties would silently exchange the
        ''' values they address.
        ''' </summary>
        Public Property Qualification_for_runway_visual_range_307051_307013_008014ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 13, 1).Item(0, 8, 14, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 13, 1).Item(0, 8, 14, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Second 0 20 061 entry, chosen by the trailing 2. Apart from that argument, its path is
        ''' identical to the first one.
        ''' </summary>
        Public Property Runway_visual_range_307051_307013_020061ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 13, 1).Item(0, 20, 61, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 13, 1).Item(0, 20, 61, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Only one 0 20 018 is addressed in 3 07 013, so it always uses occurrence 1.
        ''' </summary>
        Public Property Tendency_of_runway_visual_range_307051_307013_020018_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 13, 1).Item(0, 20, 18, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 13, 1).Item(0, 20, 18, 1) = value
            End Set
        End Property

        'MF 3 07 051
        'SUB: WX (3 WX)
        Public Property Number_of_replication___up_to_3___307051_307014_031001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Count for the 3 07 014 group directly under 3 07 051. The same group also
                ' appears under 3 07 048 further down, reached by a four-step path. The two counts
                ' are separate nodes and are not interchangeable.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 14, 1).Item(0, 31, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 14, 1).Item(0, 31, 1, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Exposes only the first 0 20 019 entry. Further weather entries allowed by the count
        ''' above would need a different fourth argument, and no property here supplies one.
        ''' </summary>
        Public Property Significant_present_weather_307051_307014_020019_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 14, 1).Item(0, 20, 19, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 14, 1).Item(0, 20, 19, 1) = value
            End Set
        End Property

        'MF 3 07 051
        'SUB: Height of cloud base and visibility
        Public Property Number_of_replications_307051_307047_031001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Count for the 3 07 047 cloud group under 3 07 051. Every cloud property in this
                ' block passes occurrence 1, so only one instance of each element is reachable.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 31, 1, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 31, 1, 1) = Value
            End Set
        End Property
        Public Property Vertical_significance_307051_307047_008002_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 08 002 is addressed with X = 8 and Y = 2. The leading zeros of the code are
                ' dropped when passed as integers.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 8, 2, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 8, 2, 1) = Value
            End Set
        End Property
        Public Property Cloud_amount_307051_307047_020011_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 20 011 within 3 07 047, occurrence 1.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 20, 11, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 20, 11, 1) = Value
            End Set
        End Property
        Public Property Cloud_type_307051_307047_020012_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 20 012 within 3 07 047, occurrence 1.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 20, 12, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 20, 12, 1) = Value
            End Set
        End Property
        ''' <summary>
        ''' Metres (0 20 013) and feet (0 20 092) are separate elements with separate accessors.
        ''' Nothing here converts between them or keeps them in step, so setting one leaves the
        ''' other unchanged.
        ''' </summary>
        Public Property Height_of_base_of_cloud___m___307051_307047_020013_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 20, 13, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 20, 13, 1) = Value
            End Set
        End Property
        Public Property Height_of_base_of_cloud___feet___307051_307047_020092_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Feet counterpart of the metre cloud-base property. Only Y differs (92 against
                ' 13).
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 20, 92, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 20, 92, 1) = Value
            End Set
        End Property
        ''' <summary>
        ''' Vertical visibility in metres, 0 20 002. Its feet counterpart 0 20 091 is the next
        ''' property and is likewise independent.
        ''' </summary>
        Public Property Vertical_visibility___m___307051_307047_020002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 20, 2, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 20, 2, 1) = Value
            End Set
        End Property
        Public Property Vertical_visibility___feet___307051_307047_020091() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Y = 91 selects the feet element. A caller filling both units must set each
                ' property itself.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 20, 91, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 47, 1).Item(0, 20, 91, 1) = Value
            End Set
        End Property

        'MF 3 07 051
        'SUB: Recent weather
        Public Property Number_of_replication___up_to_3___307051_307016_031001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Count for the 3 07 016 group. It is the third distinct 0 31 001 under 3 07 051
                ' so far, each told apart only by its parent sequence.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 16, 1).Item(0, 31, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 16, 1).Item(0, 31, 1, 1) = value
            End Set
        End Property
        Public Property Significant_recent_weather_phenomena_307051_307016_020020_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' First 0 20 020 under 3 07 016. Later entries are not exposed.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 16, 1).Item(0, 20, 20, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 16, 1).Item(0, 20, 20, 1) = value
            End Set
        End Property

        'MF 3 07 051
        'SUB: Wind shear 
        Public Property Number_of_replication_307051_307017_031001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Count for the 3 07 017 group. Unlike most counts in this file, its name states
                ' no upper bound.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 17, 1).Item(0, 31, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 17, 1).Item(0, 31, 1, 1) = value
            End Set
        End Property
        Public Property Runway_designator_of_the_runway_affected_by_wind_shear___including_ALL___307051_307017_011070_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 11 070 is taken at occurrence 1 of 3 07 017. Multiple affected runways would
                ' need other occurrence numbers, which these properties do not pass.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 17, 1).Item(0, 11, 70, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 17, 1).Item(0, 11, 70, 1) = value
            End Set
        End Property

        'MF 3 07 51
        'SUB: Water temperature and wave
        Public Property Short_delayed_replication_factor___0_or_1___307051_307049_031000() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 31 000 is the BUFR short delayed replication factor, a single bit, so it can
                ' only switch the following group off (0) or on (1). The same code exists under 3
                ' 07 050 and twice under 3 07 048 as separate nodes.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 49, 1).Item(0, 31, 0, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 49, 1).Item(0, 31, 0, 1) = value
            End Set
        End Property
        Public Property Sea_or_water_temperature_307051_307049_022043_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 22 043 inside 3 07 049, occurrence 1.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 49, 1).Item(0, 22, 43, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 49, 1).Item(0, 22, 43, 1) = value
            End Set
        End Property
        Public Property Height_of_waves_307051_307049_022021_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 22 021 shares the 3 07 049 parent with the water temperature above.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 49, 1).Item(0, 22, 21, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 49, 1).Item(0, 22, 21, 1) = value
            End Set
        End Property

        'MF 3 07 51
        'SUB: Runway condition
        Public Property Short_delayed_replication_factor___0_or_1___307051_307050_031000() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Short replication switch owned by 3 07 050, reached through Y = 50 rather than
                ' 49.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 31, 0, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 31, 0, 1) = value
            End Set
        End Property
        Public Property General_condition_of_runway_307051_307050_020085i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 3 07 050 holds two 0 20 085 entries. This one passes occurrence 1, and the
                ' 020085ii property passes 2.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 20, 85, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 20, 85, 1) = value
            End Set
        End Property
        Public Property Number_of_replications_307051_307050_031001i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The first of two 0 31 001 counts in 3 07 050. The fourth argument alone
                ' separates it from the ii property.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 31, 1, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 31, 1, 1) = Value
            End Set
        End Property
        Public Property Runway_designator_307051_307050_001064i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 01 064 occurrence 1 inside 3 07 050. The 001064ii property reaches occurrence
                ' 2 of the same code under the same parent.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 1, 64, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 1, 64, 1) = Value
            End Set
        End Property
        Public Property General_condition_of_runway_307051_307050_020085ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 2 of 0 20 085 in 3 07 050. The path is otherwise identical to the i
                ' property.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 20, 85, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 20, 85, 2) = value
            End Set
        End Property
        Public Property Number_of_replications_307051_307050_031001ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Second 0 31 001 of 3 07 050, Item(0, 31, 1, 2). Writing the wrong one changes a
                ' different replication count in the same group.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 31, 1, 2)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 31, 1, 2) = Value
            End Set
        End Property
        Public Property Runway_designator_307051_307050_001064ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 2 of 0 01 064 in 3 07 050.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 1, 64, 2)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 1, 64, 2) = Value
            End Set
        End Property
        Public Property Runway_deposits_307051_307050_020086_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 20 086 appears once in the paths used here, so it is taken at occurrence 1.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 20, 86, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 20, 86, 1) = value
            End Set
        End Property
        Public Property Runway_contamination_307051_307050_020087_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 20 087, occurrence 1 of 3 07 050.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 20, 87, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 20, 87, 1) = value
            End Set
        End Property
        Public Property Depth_of_runway_deposits_307051_307050_020088_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 20 088, occurrence 1 of 3 07 050.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 20, 88, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 20, 88, 1) = value
            End Set
        End Property
        Public Property Runway_friction_coefficient_307051_307050_020089_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 20 089, occurrence 1 of 3 07 050. It is the last runway-condition element
                ' exposed.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 20, 89, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 50, 1).Item(0, 20, 89, 1) = value
            End Set
        End Property

        'MF 3 07 51
        'SUB: Changes 
        Public Property Replication_count___0_to_3_normally___307051_031001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Only a two-step path: this 0 31 001 sits directly in 3 07 051 rather than in any
                ' nested sequence. It is therefore a different node from the 3 07 048 count two
                ' properties below.
                Return _bufr.Item(3, 7, 51, 1).Item(0, 31, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(0, 31, 1, 1) = value
            End Set
        End Property
        Public Property Change_qualifier_for_trend_type_forecast_307051_307048_008016_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' From here on, the properties descend into 3 07 048 via Item(3, 7, 48, 1). Only
                ' its first occurrence is ever used.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 8, 16, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 8, 16, 1) = value
            End Set
        End Property
        Public Property Number_of_replications___0_1_or_2___307051_307048_031001_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Count owned by 3 07 048 itself, Item(3, 7, 48, 1).Item(0, 31, 1, 1). Its name
                ' gives 0, 1 or 2 as the range, which is not checked here.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 31, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 31, 1, 1) = value
            End Set
        End Property
        Public Property Qualifier_for_time_of_forecast_change_307051_307048_008017_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 08 017 inside 3 07 048, occurrence 1.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 8, 17, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 8, 17, 1) = value
            End Set
        End Property
        Public Property Hour_307051_307048_301012_004004_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Four steps deep: 307051, then 307048, then 301012, then 004004. Hour and Minute
                ' share the first three steps and differ only in the last Y (4 against 5).
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 1, 12, 1).Item(0, 4, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 1, 12, 1).Item(0, 4, 4, 1) = value
            End Set
        End Property
        Public Property Minute_307051_307048_301012_004005_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Minute is the 0 04 005 element of the same 3 01 012 node that Hour uses.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 1, 12, 1).Item(0, 4, 5, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 1, 12, 1).Item(0, 4, 5, 1) = value
            End Set
        End Property
        Public Property Short_delayed_replication_count___0_or_1___307051_307048_031000i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' First of two 0 31 000 switches in 3 07 048. The 031000ii property reaches the
                ' second with a trailing 2.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 31, 0, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 31, 0, 1) = value
            End Set
        End Property
        Public Property Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307051_307048_007032i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 3 07 048 holds two 0 07 032 entries. This one is occurrence 1, and the 007032ii
                ' property further down is occurrence 2.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 7, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 7, 32, 1) = value
            End Set
        End Property
        Public Property Wind_direction_307051_307048_011001_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 11 001 inside 3 07 048, occurrence 1.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 11, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 11, 1, 1) = value
            End Set
        End Property
        Public Property Qualifier_for_wind_speed_or_wind_gusts_307051_307048_008054i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 08 054 appears three times in 3 07 048. The i, ii and iii properties pass
                ' occurrences 1, 2 and 3 respectively.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 8, 54, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 8, 54, 1) = value
            End Set
        End Property
        Public Property Wind_speed___km_or_h_____see_Note_5___307051_307048_011083_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The km/h (0 11 083), knot (0 11 084) and m/s (0 11 002) speeds are three
                ' independent entries. Nothing here derives one from another.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 11, 83, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 11, 83, 1) = value
            End Set
        End Property
        Public Property Wind_speed___knots_____see_Note_5___307051_307048_011084_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Knot speed, Y = 84.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 11, 84, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 11, 84, 1) = value
            End Set
        End Property
        Public Property Wind_speed___m_or_s_____see_Note_5___307051_307048_011002_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' m/s speed, X = 11 and Y = 2.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 11, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 11, 2, 1) = value
            End Set
        End Property
        Public Property Qualifier_for_wind_speed_or_wind_gusts_307051_307048_008054ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 2 of 0 08 054, placed among the gust elements that follow.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 8, 54, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 8, 54, 2) = value
            End Set
        End Property
        Public Property Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307051_307048_011085_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The gust speeds mirror the plain speeds: 0 11 085 for km/h, 0 11 086 for knots
                ' and 0 11 041 for m/s, each set separately.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 11, 85, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 11, 85, 1) = value
            End Set
        End Property
        Public Property Maximum_wind_speed___gusts_____knots_____see_Note_6___307051_307048_011086_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Knot gust speed, Y = 86.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 11, 86, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 11, 86, 1) = value
            End Set
        End Property
        Public Property Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307051_307048_011041_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' m/s gust speed, Y = 41.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 11, 41, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 11, 41, 1) = value
            End Set
        End Property
        Public Property Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307051_307048_008054iii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 3 of 0 08 054. The name marks this entry as the one meant to carry a
                ' missing value that cancels the earlier qualifier.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 8, 54, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 8, 54, 3) = value
            End Set
        End Property
        Public Property Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307051_307048_007032ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 2 of 0 07 032. The name marks it as the entry meant to carry a
                ' missing value that cancels the sensor height set through occurrence 1.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 7, 32, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 7, 32, 2) = value
            End Set
        End Property
        Public Property General_weather_indicator_307051_307048_020009_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 20 009 inside 3 07 048, occurrence 1.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 20, 9, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 20, 9, 1) = value
            End Set
        End Property
        Public Property Short_delayed_replication_count___0_or_1___307051_307048_031000ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Second 0 31 000 of 3 07 048, Item(0, 31, 0, 2). It is a separate switch from
                ' occurrence 1.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 31, 0, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 31, 0, 2) = value
            End Set
        End Property
        Public Property Prevailing_visibility_307051_307048_020060_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 20 060 inside 3 07 048, occurrence 1.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 20, 60, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(0, 20, 60, 1) = value
            End Set
        End Property
        Public Property Number_of_replication___up_to_3___307051_307048_307014_031001_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Same 3 07 014 group and count as the top-level weather properties, but reached
                ' with the extra Item(3, 7, 48, 1) step. It therefore addresses the instance
                ' nested in the change group.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 14, 1).Item(0, 31, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 14, 1).Item(0, 31, 1, 1) = value
            End Set
        End Property
        Public Property Significant_present_weather_307051_307048_307014_020019_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Present weather nested in 3 07 048. Writing it does not go through the path of
                ' the top-level Significant_present_weather property.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 14, 1).Item(0, 20, 19, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 14, 1).Item(0, 20, 19, 1) = value
            End Set
        End Property
        Public Property Number_of_replications_307051_307048_307047_031001_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Cloud count for the 3 07 047 group nested in 3 07 048. It is distinct from the
                ' top-level 3 07 047 count because of the added Item(3, 7, 48, 1) step.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 31, 1, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 31, 1, 1) = Value
            End Set
        End Property
        Public Property Vertical_significance_307051_307048_307047_008002_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Each nested cloud property repeats its top-level counterpart's final lookup,
                ' inserted one level deeper.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 8, 2, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 8, 2, 1) = Value
            End Set
        End Property
        Public Property Cloud_amount_307051_307048_307047_020011_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 20 011 in the nested 3 07 047, occurrence 1.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 20, 11, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 20, 11, 1) = Value
            End Set
        End Property
        Public Property Cloud_type_307051_307048_307047_020012_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0 20 012 in the nested 3 07 047, occurrence 1.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 20, 12, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 20, 12, 1) = Value
            End Set
        End Property
        Public Property Height_of_base_of_cloud___m___307051_307048_307047_020013_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Nested metre cloud base. As at the top level, the feet value below is separate
                ' and not derived from it.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 20, 13, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 20, 13, 1) = Value
            End Set
        End Property
        Public Property Height_of_base_of_cloud___feet___307051_307048_307047_020092_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Nested feet cloud base, Y = 92.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 20, 92, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 20, 92, 1) = Value
            End Set
        End Property
        Public Property Vertical_visibility___m___307051_307048_307047_020002_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Nested vertical visibility in metres. Its feet counterpart 0 20 091 follows and
                ' is set independently.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 20, 2, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 20, 2, 1) = Value
            End Set
        End Property
        Public Property Vertical_visibility___feet___307051_307048_307047_020091_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Last accessor. It uses the same four-step nested path as the other change-group
                ' cloud properties, ending at 0 20 091.
                Return _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 20, 91, 1)
            End Get
            Set(ByVal Value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 51, 1).Item(3, 7, 48, 1).Item(3, 7, 47, 1).Item(0, 20, 91, 1) = Value
            End Set
        End Property
    End Class
End Module
