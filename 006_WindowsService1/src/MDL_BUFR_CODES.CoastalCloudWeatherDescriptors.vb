' Exposes the coastal synoptic cloud, weather, ground, sea, ice, period, wind and evaporation
' entries under the 307079 node of the shared _bufr field as read-write CLS_Descriptor properties
' of CLS_SYNOP_COASTAL_BUFR. Each Get walks a fixed chain of indexer calls from _bufr down to one
' element and returns it. Each Set walks the same chain and assigns through the final indexer. The
' properties keep no state of their own, so every read and write goes to _bufr, and properties
' whose chains share a prefix pass through the same intermediate sequence nodes. All indices are
' literals, so a change in how many of a descriptor sit under a parent changes which node a
' property reaches without any change here.
Partial Public Module MDL_BUFR_CODES
    Partial Public Class CLS_SYNOP_COASTAL_BUFR

        ''' <summary>
        ''' Every property is a named path into _bufr. Each (F, X, Y, n) group picks one child of
        ''' the previous step. F = 3 is a sequence and F = 0 an element, X and Y are its table class
        ''' and entry, and n is the nth occurrence of that same descriptor inside its parent. The
        ''' name ends with the same digits, so an element that sits under several sequences gets a
        ''' distinct name for each, for example 020013 under 302004 and under 302005.
        ''' </summary>
        Public Property Height_of_base_of_cloud_307079_302035_302004_020013() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The chain passes through 302004, not 302005, so this base height and the one
                ' returned by Height_of_base_of_cloud_307079_302035_302005_020013_ are different
                ' nodes, although both chains end in (0, 20, 13, 1).
                Return _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 13, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Only the last step of the path is assigned. The sequences before it are read as
                ' they stand in _bufr.
                _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 13, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The three 020012 entries in 302004 differ only in the last index, 1 to 3, in descriptor
        ''' order. The index decides which one is read or replaced, not the suffix of the name.
        ''' </summary>
        Public Property Cloud_type_307079_302035_302004_020012i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' This property shares the prefix (3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 4, 1) with the
                ' base height above, so both resolve inside the same 302004 node.
                Return _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 12, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Each occurrence index reaches its own child, so a write through this setter
                ' targets only the first 020012 and not the two that the next properties address.
                _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 12, 1) = value
            End Set
        End Property
        Public Property Cloud_type_307079_302035_302004_020012ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The count runs only over 020012 children of this 302004. The 020012 entries in
                ' 302005 and 302048 do not add to it.
                Return _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 12, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 12, 2) = value
            End Set
        End Property
        Public Property Cloud_type_307079_302035_302004_020012iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 3 is the highest one any property here uses for 020012 in 302004.
                Return _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 12, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 12, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' Delayed replication count for the group that follows it in 302035. The 302005 properties
        ''' below always use occurrence 1, so they reach only the first repetition. Any further
        ''' repetition is reachable only through _bufr directly.
        ''' </summary>
        Public Property Delayed_descriptor_replication_factor_307079_302035_031001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The factor sits directly in 302035, one level above 302005, so its chain has
                ' three steps where the 302005 properties have four. With a factor of 0 the
                ' message carries no 302005 group, and then nothing encoded matches the chains of
                ' the four properties below.
                Return _bufr(3, 7, 79, 1)(3, 2, 35, 1)(0, 31, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 35, 1)(0, 31, 1, 1) = value
            End Set
        End Property
        Public Property Vertical_significance_307079_302035_302005_008002_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 008002 occurs at occurrence 1 in 302005, 302036, 302047 and directly under
                ' 307079. Only the parent steps tell these four nodes apart, and that is why each
                ' name carries its parent's digits.
                Return _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 8, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 8, 2, 1) = value
            End Set
        End Property
        Public Property Cloud_amount_307079_302035_302005_020011_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The four 302005 properties share one prefix, so they always address the same
                ' layer, the first one. No index here can be changed at run time to point them at
                ' a later layer.
                Return _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 20, 11, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 20, 11, 1) = value
            End Set
        End Property
        Public Property Cloud_type_307079_302035_302005_020012_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 020012 with occurrence 1 also ends the chains into 302004 and 302048. The 302005
                ' step is what makes this the cloud type of the replicated layer.
                Return _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 20, 12, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 20, 12, 1) = value
            End Set
        End Property
        Public Property Height_of_base_of_cloud_307079_302035_302005_020013_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The same final step as the first property in this module. Swapping the (3, 2, 5,
                ' 1) step for (3, 2, 4, 1) would silently turn this into that property.
                Return _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 20, 13, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 20, 13, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Delayed replication count for the group that follows it in 302036. The 302036 properties
        ''' below use occurrence 1 only.
        ''' </summary>
        Public Property Delayed_descriptor_replication_factor_307079_302036_031001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' This chain has the same shape as the 302035 factor, but its middle step is
                ' 302036, a sibling sequence under 307079. The two counts are separate nodes
                ' reached by separate chains.
                Return _bufr(3, 7, 79, 1)(3, 2, 36, 1)(0, 31, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 36, 1)(0, 31, 1, 1) = value
            End Set
        End Property
        Public Property Vertical_significance_307079_302036_008002_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The 302036 entries sit directly in 302036 with no inner sequence. Each chain
                ' therefore has three steps, where the replicated 302035 layers need four.
                Return _bufr(3, 7, 79, 1)(3, 2, 36, 1)(0, 8, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 36, 1)(0, 8, 2, 1) = value
            End Set
        End Property
        Public Property Cloud_amount_307079_302036_020011_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The same element as the 302005 cloud amount but under a different parent.
                ' Editing one chain and not the other changes only that one property.
                Return _bufr(3, 7, 79, 1)(3, 2, 36, 1)(0, 20, 11, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 36, 1)(0, 20, 11, 1) = value
            End Set
        End Property
        Public Property Cloud_type_307079_302036_020012_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' This is the fifth node that any property here reaches through (0, 20, 12, n).
                ' The parent steps keep it apart from the three in 302004 and the ones in 302005
                ' and 302048.
                Return _bufr(3, 7, 79, 1)(3, 2, 36, 1)(0, 20, 12, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 36, 1)(0, 20, 12, 1) = value
            End Set
        End Property
        Public Property Height_of_top_of_cloud_307079_302036_020014_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 020014 appears only in this chain. The base heights, 020013, are reached through
                ' 302004 and 302005 instead.
                Return _bufr(3, 7, 79, 1)(3, 2, 36, 1)(0, 20, 14, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 36, 1)(0, 20, 14, 1) = value
            End Set
        End Property
        Public Property Cloud_top_description_307079_302036_020017_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The last 302036 entry read here. Like the others in 302036 it uses occurrence 1,
                ' the only one any property reaches in that sequence.
                Return _bufr(3, 7, 79, 1)(3, 2, 36, 1)(0, 20, 17, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 36, 1)(0, 20, 17, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The fourth index counts the 031000 descriptors directly under 307079, 1 to 5 for the
        ''' suffixes i to iiiii. Each is a one-bit short delayed replication factor: 0 leaves out
        ''' the group that follows it and 1 keeps that group once. Adding or removing one such
        ''' descriptor in the tree shifts which property reaches which factor.
        ''' </summary>
        Public Property Short_delayed_descriptor_replication_factor_307079_031000i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The chain is two steps, from _bufr straight to an element of 307079. A one-bit
                ' factor can hold only 0 or 1, so a count such as 2 cannot be carried here.
                Return _bufr(3, 7, 79, 1)(0, 31, 0, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' The other four 031000 properties use indices 2 to 5, so this setter addresses a
                ' different node from each of them.
                _bufr(3, 7, 79, 1)(0, 31, 0, 1) = value
            End Set
        End Property
        Public Property Vertical_significance_307079_302047_008002_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 302047 is reached directly from 307079, and both of its properties share the
                ' prefix (3, 7, 79, 1)(3, 2, 47, 1).
                Return _bufr(3, 7, 79, 1)(3, 2, 47, 1)(0, 8, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 47, 1)(0, 8, 2, 1) = value
            End Set
        End Property
        Public Property True_direction_from_which_clouds_are_moving_307079_302047_020054_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The value is a true direction from which the clouds come, so 270 means they move
                ' from the west toward the east.
                Return _bufr(3, 7, 79, 1)(3, 2, 47, 1)(0, 20, 54, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 47, 1)(0, 20, 54, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' This property has no access modifier. In a Visual Basic class a property without one is
        ''' Public, so it is as reachable as the others.
        ''' </summary>
        Property Vertical_significance_307079_008002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The chain has no sequence step between 307079 and 008002, so no parent digits
                ' appear in the name. It is still a separate node from the 008002 entries inside
                ' 302005, 302036 and 302047.
                Return _bufr(3, 7, 79, 1)(0, 8, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(0, 8, 2, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 2 of 031000 under 307079. The suffix and the last index must stay in step, as
        ''' they do for occurrences 1 and 3 to 5.
        ''' </summary>
        Public Property Short_delayed_descriptor_replication_factor_307079_031000ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' In property order this factor comes just before the 302048 and 302037
                ' properties.
                Return _bufr(3, 7, 79, 1)(0, 31, 0, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(0, 31, 0, 2) = value
            End Set
        End Property
        Public Property Bearing_or_azimuth_307079_302048_005021i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 1 is the bearing that applies. For example, 90 would point due east
                ' of the station.
                Return _bufr(3, 7, 79, 1)(3, 2, 48, 1)(0, 5, 21, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 48, 1)(0, 5, 21, 1) = value
            End Set
        End Property
        Public Property Elevation_angle_307079_302048_007021i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 1 pairs with the bearing above to give a direction. An angle of 0
                ' would lie on the horizon.
                Return _bufr(3, 7, 79, 1)(3, 2, 48, 1)(0, 7, 21, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 48, 1)(0, 7, 21, 1) = value
            End Set
        End Property
        Public Property Cloud_type_307079_302048_020012_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' This is the only 020012 any property here takes from 302048. It is read at
                ' occurrence 1, so a second cloud type in that sequence would need another index.
                Return _bufr(3, 7, 79, 1)(3, 2, 48, 1)(0, 20, 12, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 48, 1)(0, 20, 12, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Second occurrence of 005021 in 302048. It is meant to carry missing so that the bearing
        ''' set by occurrence 1 stops applying to what follows. Occurrences 1 and 2 must not be
        ''' swapped.
        ''' </summary>
        Public Property Bearing_or_azimuth______missing_to_cancel_the_previous_value___307079_302048_005021ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Index 2 counts only the 005021 children of this 302048. Renaming the property
                ' keeps it on the second bearing, because only the index matters.
                Return _bufr(3, 7, 79, 1)(3, 2, 48, 1)(0, 5, 21, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 48, 1)(0, 5, 21, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Same rule as the bearing above: occurrence 2 carries missing and ends the elevation
        ''' angle given by occurrence 1.
        ''' </summary>
        Public Property Elevation_angle______missing_to_cancel_the_previous_value___307079_302048_007021ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Index 2 of 007021 in 302048. Changing it to 1 would make this property and
                ' Elevation_angle_307079_302048_007021i_ read the same node.
                Return _bufr(3, 7, 79, 1)(3, 2, 48, 1)(0, 7, 21, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 48, 1)(0, 7, 21, 2) = value
            End Set
        End Property
        Public Property State_of_ground___with_or_without_snow___307079_302037_020062() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 302037 is reached directly from 307079, and its three properties share one
                ' prefix.
                Return _bufr(3, 7, 79, 1)(3, 2, 37, 1)(0, 20, 62, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 37, 1)(0, 20, 62, 1) = value
            End Set
        End Property
        Public Property Total_snow_depth_307079_302037_013013() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Same 302037 node as the state of ground above, so the two values always describe
                ' the same ground group.
                Return _bufr(3, 7, 79, 1)(3, 2, 37, 1)(0, 13, 13, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 37, 1)(0, 13, 13, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Scale 2: a ground minimum of 268.15 K is carried as 26815.
        ''' </summary>
        Public Property Ground_minimum_temperature___scale_2___past_12_hours_307079_302037_012113() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' None of the properties here reads a 004024 from 302037. The 12-hour period is
                ' part of the element itself and is not set by a separate period entry.
                Return _bufr(3, 7, 79, 1)(3, 2, 37, 1)(0, 12, 113, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 37, 1)(0, 12, 113, 1) = value
            End Set
        End Property
        Public Property Short_delayed_descriptor_replication_factor_307079_031000iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Index 3 of the direct 031000 children. In property order it precedes the
                ' sea-state and seaward-visibility elements.
                Return _bufr(3, 7, 79, 1)(0, 31, 0, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(0, 31, 0, 3) = value
            End Set
        End Property
        Public Property State_of_the_sea_307079_022061_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Like 020058 below, this element hangs directly under 307079. The chain has two
                ' steps and no group sequence between.
                Return _bufr(3, 7, 79, 1)(0, 22, 61, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(0, 22, 61, 1) = value
            End Set
        End Property
        Public Property Visibility_seawards_from_a_coastal_station_307079_020058_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 1 of 020058 directly under 307079. Any further 020058 there would
                ' need a property with index 2.
                Return _bufr(3, 7, 79, 1)(0, 20, 58, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(0, 20, 58, 1) = value
            End Set
        End Property
        Public Property Short_delayed_descriptor_replication_factor_307079_031000iiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Index 4 of the direct 031000 children. It precedes the 302056 sea-temperature
                ' properties in property order.
                Return _bufr(3, 7, 79, 1)(0, 31, 0, 4)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(0, 31, 0, 4) = value
            End Set
        End Property
        Public Property Method_of_sea_or_water_temperature_measurement_307079_302056_002038_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' All four 302056 properties share the prefix (3, 7, 79, 1)(3, 2, 56, 1), so
                ' method, depths and temperature come from one node.
                Return _bufr(3, 7, 79, 1)(3, 2, 56, 1)(0, 2, 38, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 56, 1)(0, 2, 38, 1) = value
            End Set
        End Property
        Public Property Depth_below_sea_or_water_surface___for_sea_surface_temperature_measurement___307079_302056_007063i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 1 of 007063 is the depth that applies to the sea temperature. Its
                ' counterpart at index 2 is the entry meant to cancel it.
                Return _bufr(3, 7, 79, 1)(3, 2, 56, 1)(0, 7, 63, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 56, 1)(0, 7, 63, 1) = value
            End Set
        End Property
        Public Property Sea_or_water_temperature_307079_302056_022043_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Only one 022043 is reached in 302056. The depth that belongs to it is the one at
                ' 007063 occurrence 1, not occurrence 2.
                Return _bufr(3, 7, 79, 1)(3, 2, 56, 1)(0, 22, 43, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 56, 1)(0, 22, 43, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 2 carries missing so that the depth given by occurrence 1 ends after the sea
        ''' temperature.
        ''' </summary>
        Public Property Depth_below_sea_or_water_surface___set_to_missing_to_cancel_the_previous_value___307079_302056_007063ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Swapping indices 1 and 2 between this property and the depth above would
                ' exchange the real depth and the cancelling entry.
                Return _bufr(3, 7, 79, 1)(3, 2, 56, 1)(0, 7, 63, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 56, 1)(0, 7, 63, 2) = value
            End Set
        End Property
        Public Property Short_delayed_descriptor_replication_factor_307079_031000iiiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Index 5, the highest of the direct 031000 children used here. It precedes the
                ' 302055 ice properties in property order.
                Return _bufr(3, 7, 79, 1)(0, 31, 0, 5)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(0, 31, 0, 5) = value
            End Set
        End Property
        Public Property Ice_deposit___thickness___307079_302055_020031_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 302055 is reached directly from 307079. Its eight properties all share one
                ' prefix and each reads occurrence 1 of a different element.
                Return _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 31, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 31, 1) = value
            End Set
        End Property
        Public Property Rate_of_ice_accretion_307079_302055_020032_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Same 302055 node as the ice thickness above. Changing the (3, 2, 55, 1) step in
                ' one property but not the others would split the ice group across nodes.
                Return _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 32, 1) = value
            End Set
        End Property
        Public Property Cause_of_ice_accretion_307079_302055_020033_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 33, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 33, 1) = value
            End Set
        End Property
        Public Property Sea_ice_concentration_307079_302055_020034_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Every 302055 element here is distinct, so index 1 is the only occurrence any of
                ' them needs.
                Return _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 34, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 34, 1) = value
            End Set
        End Property
        Public Property Amount_and_type_of_ice_307079_302055_020035_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 35, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 35, 1) = value
            End Set
        End Property
        Public Property Ice_situation_307079_302055_020036_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Reached from the same 302055 node as the other ice elements, so the ice
                ' situation always comes from that group.
                Return _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 36, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 36, 1) = value
            End Set
        End Property
        Public Property Ice_development_307079_302055_020037_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 37, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 37, 1) = value
            End Set
        End Property
        Public Property Bearing_of_ice_edge_307079_302055_020038_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The last 302055 entry read here. Like the other ice elements it uses occurrence
                ' 1, the only one any property reaches in that sequence.
                Return _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 38, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 55, 1)(0, 20, 38, 1) = value
            End Set
        End Property
        Public Property Present_weather_307079_302043_302038_020003() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The chain goes four steps deep, through 302043 and then 302038. Every property
                ' from here to the evaporation entries passes through (3, 2, 43, 1).
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 38, 1)(0, 20, 3, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 38, 1)(0, 20, 3, 1) = value
            End Set
        End Property
        Public Property Time_period_in_hours_307079_302043_302038_004024() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' This 004024 gives the period covered by the past weather entries below. A value
                ' of -6 means the six hours before the observation.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 38, 1)(0, 4, 24, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 38, 1)(0, 4, 24, 1) = value
            End Set
        End Property
        Public Property Past_weather___1___307079_302043_302038_020004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 020004 and 020005 are distinct elements, so both take occurrence 1 of the same
                ' 302038 node.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 38, 1)(0, 20, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 38, 1)(0, 20, 4, 1) = value
            End Set
        End Property
        Public Property Past_weather___2___307079_302043_302038_020005() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The same 302038 node as past weather 1. The two always share the period read by
                ' Time_period_in_hours_307079_302043_302038_004024.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 38, 1)(0, 20, 5, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 38, 1)(0, 20, 5, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Each 004024 in 302038, 302039 and 302040 is a separate node reached through its own
        ''' sequence. The periods for weather, sunshine and precipitation are therefore set apart
        ''' from each other.
        ''' </summary>
        Public Property Time_period_in_hours_307079_302043_302039_004024_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' For sunshine over a whole day the period would be -24, while the 302038 period
                ' could still hold a different value such as -6.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 39, 1)(0, 4, 24, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 39, 1)(0, 4, 24, 1) = value
            End Set
        End Property
        Public Property Total_sunshine_307079_302043_302039_014031_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The same 302039 node as the period above, so this total sunshine always pairs
                ' with that period.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 39, 1)(0, 14, 31, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 39, 1)(0, 14, 31, 1) = value
            End Set
        End Property
        Public Property Height_of_sensor_above_local_ground___for_precipitation_measurement___307079_302043_302040_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' This 007032 is occurrence 1 inside 302040. The 007032 in 302041, in 302042 and
                ' directly under 302043 are all separate nodes.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 40, 1)(0, 7, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 40, 1)(0, 7, 32, 1) = value
            End Set
        End Property
        Public Property Time_period_in_hours_307079_302043_302040_004024_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' This is the precipitation period, separate from the 302038 and 302039 ones. A
                ' value of -12 would cover the twelve hours before the observation.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 40, 1)(0, 4, 24, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 40, 1)(0, 4, 24, 1) = value
            End Set
        End Property
        Public Property Total_precipitation__or__total_water_equivalent_of_snow_307079_302043_302040_013011_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The same 302040 node as the sensor height and period above, so the amount,
                ' height and period always come from one group.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 40, 1)(0, 13, 11, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 40, 1)(0, 13, 11, 1) = value
            End Set
        End Property
        Public Property Height_of_sensor_above_local_ground___for_temperature_measurement___307079_302043_302041_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 1 of 007032 in 302041, the sensor height for the maximum and minimum
                ' temperatures below.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 41, 1)(0, 7, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 41, 1)(0, 7, 32, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' 302041 holds four 004024 entries. Occurrences 1 and 2 precede the maximum and
        ''' occurrences 3 and 4 precede the minimum, and each pair gives the start and end of its
        ''' period. For example -12 then 0 would mean the 12 hours up to the observation time.
        ''' </summary>
        Public Property Time_period_or_displacement_307079_302043_302041_004024i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Index 1 is the start of the maximum's period. For a day's maximum ending at the
                ' observation time, the pair would be -24 then 0.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 41, 1)(0, 4, 24, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 41, 1)(0, 4, 24, 1) = value
            End Set
        End Property
        Public Property Time_period_or_displacement___see_Notes_1_and_2___307079_302043_302041_004024ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Index 2 closes the period opened by index 1 before the maximum is read.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 41, 1)(0, 4, 24, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 41, 1)(0, 4, 24, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Scale 2 means the encoded value is in hundredths of a kelvin, so 285.45 K is carried as
        ''' 28545.
        ''' </summary>
        Public Property Maximum_temperature___scale_2___at_height_and_over_period_specified_307079_302043_302041_012111() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The maximum takes occurrence 1 of 012111. Its period comes from 004024 indices 1
                ' and 2, not 3 and 4.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 41, 1)(0, 12, 111, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 41, 1)(0, 12, 111, 1) = value
            End Set
        End Property
        Public Property Time_period_or_displacement_307079_302043_302041_004024iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Index 3 opens the minimum's period, so it must not be confused with index 1,
                ' which belongs to the maximum.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 41, 1)(0, 4, 24, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 41, 1)(0, 4, 24, 3) = value
            End Set
        End Property
        Public Property Time_period_or_displacement___see_Note_2___307079_302043_302041_004024iiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Index 4 is the last 004024 in 302041 reached here. It ends the period for the
                ' minimum.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 41, 1)(0, 4, 24, 4)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 41, 1)(0, 4, 24, 4) = value
            End Set
        End Property
        ''' <summary>
        ''' Scale 2 as for the maximum: 271.85 K is carried as 27185.
        ''' </summary>
        Public Property Minimum_temperature___scale_2___at_height_and_over_period_specified_307079_302043_302041_012112() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The minimum is read at 012112 occurrence 1 in the same 302041 node as the
                ' maximum. The two differ by element, not by index.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 41, 1)(0, 12, 112, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 41, 1)(0, 12, 112, 1) = value
            End Set
        End Property
        Public Property Height_of_sensor_above_local_ground___for_wind_measurement___307079_302043_302042_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The 302042 wind group starts with its own sensor height. It is separate from the
                ' 007032 in 302040 and 302041.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 7, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 7, 32, 1) = value
            End Set
        End Property
        Public Property Type_of_instrumentation_for_wind_measurement_307079_302043_302042_002002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 1 of 002002 in 302042. Sensor height and instrument type are read
                ' from the same node as the wind values below.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 2, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 2, 2, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 1 of 008021, named as time-averaged. The 004025 after it gives the averaging
        ''' window for wind direction and speed; for example -10 is the 10 minutes before the
        ''' observation.
        ''' </summary>
        Public Property Time_significance______2___time_averaged_____307079_302043_302042_008021i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Index 1 of 008021. The value it is named for, 2, marks the direction and speed
                ' below as time-averaged.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 8, 21, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 8, 21, 1) = value
            End Set
        End Property
        Public Property Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_ofwind___307079_302043_302042_004025i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Index 1 of 004025 gives the averaging window. Its counterpart at index 2, below,
                ' gives the gust period instead.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 4, 25, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 4, 25, 1) = value
            End Set
        End Property
        Public Property Wind_direction_307079_302043_302042_011001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The direction is read inside the averaged section of 302042. It takes occurrence
                ' 1 because only one 011001 is reached there.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 11, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 11, 1, 1) = value
            End Set
        End Property
        Public Property Wind_speed_307079_302043_302042_011002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The speed is paired with the direction above through the same 302042 node and
                ' the same averaging window.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 11, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 11, 2, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 2 of 008021, named as missing. It ends the averaging marker so the gust
        ''' direction and speed that follow are not read as averages. Occurrence 2 of 004025 gives
        ''' the gust period.
        ''' </summary>
        Public Property Time_significance______missing_value___307079_302043_302042_008021ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Index 2 of 008021 in 302042. Exchanging it with index 1 would put the averaging
                ' marker after the mean wind instead of before it.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 8, 21, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 8, 21, 2) = value
            End Set
        End Property
        Public Property Time_period_in_minutes_307079_302043_302042_004025ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Index 2 of 004025. A value of -60 would mean the gust was the highest in the
                ' hour before the observation.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 4, 25, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 4, 25, 2) = value
            End Set
        End Property
        Public Property Maximum_wind_gust_direction_307079_302043_302042_011043_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The gust direction is a different element from 011001, so it takes occurrence 1
                ' and is not counted with the mean direction.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 11, 43, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 11, 43, 1) = value
            End Set
        End Property
        Public Property Maximum_wind_gust_speed_307079_302043_302042_011041_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The gust speed shares the 302042 node and the index-2 gust period with the gust
                ' direction above.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 11, 41, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(3, 2, 42, 1)(0, 11, 41, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' This entry sits directly under 302043, after the 302040 to 302042 groups. It carries
        ''' missing so that the last sensor height set inside those groups no longer applies.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307079_302043_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The chain stops one level higher than the sensor heights, directly in 302043.
                ' That is why its index 1 does not collide with the 007032 entries inside 302040
                ' to 302042.
                Return _bufr(3, 7, 79, 1)(3, 2, 43, 1)(0, 7, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 43, 1)(0, 7, 32, 1) = value
            End Set
        End Property
        Public Property Time_period_in_hours_307079_302044_004024() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 302044 is a sibling of 302043 directly under 307079, so this period is a
                ' separate node from every 004024 inside 302043.
                Return _bufr(3, 7, 79, 1)(3, 2, 44, 1)(0, 4, 24, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 44, 1)(0, 4, 24, 1) = value
            End Set
        End Property
        Public Property Type_of_instrument_for_evaporation_or_crop_type_for_evapotranspiration_307079_302044_002004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The last property in the class. It reads 002004 at occurrence 1 from the same
                ' 302044 node as the period above.
                Return _bufr(3, 7, 79, 1)(3, 2, 44, 1)(0, 2, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79, 1)(3, 2, 44, 1)(0, 2, 4, 1) = value
            End Set
        End Property
    End Class
End Module
