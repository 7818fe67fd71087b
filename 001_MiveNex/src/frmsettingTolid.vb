' A settings form that chooses, hour by hour, which automatic METAR, half-automatic METAR and
' SYNOP reports are enabled, plus on/off switches for the buoy, climate, min/max and buffer
' options, all kept as values under one registry path through mdlConfig. On load it first picks
' English or Farsi captions, then reads each stored value back into the check boxes. Each hourly
' group is stored as a string of "0"/"1" characters, one per check box in a fixed order, and
' RepShouldBeGen decodes one position of such a string. Saving rebuilds the strings in the same
' order, so the save and load sequences must stay in step. Option Compare Text makes the "English"
' and "0" string comparisons in this class case-insensitive.
Option Compare Text
Public Class frmsettingTolid

    ''' <summary>
    ''' Closes the form without writing anything, so changes made in the check boxes since loading
    ''' are discarded.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes every setting on the form to the registry and then closes. The outer Try means an
    ''' exception from the METAR or SYNOP writes, or from any of the boolean writes, skips all the
    ''' writes after it, yet the form still closes because Me.Close sits outside the Try.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' Built one character per hour in hour order, so position n holds hour n. For example,
            ' if only hours 00 and 02 are ticked, the string starts "101" and is followed by
            ' twenty-one "0" characters, 24 characters in all.
            Dim chbxMetarAutomaticPattern As String = ""

            ' The append order here is the decoding order in frmsettingTolid_Load; swapping or
            ' inserting a line here without the matching change there shifts every later hour by
            ' one position.
            If chbxMetarAutomatic00.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic01.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic02.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic03.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic04.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic05.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic06.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic07.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic08.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic09.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic10.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic11.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic12.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic13.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic14.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic15.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic16.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic17.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic18.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic19.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic20.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic21.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic22.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"
            If chbxMetarAutomatic23.Checked = True Then chbxMetarAutomaticPattern &= "1" Else chbxMetarAutomaticPattern &= "0"

            ' Stored as a plain string under the value name "chbxMetarAutomatic", the same name
            ' Load reads back with GetRegKey.
            mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxMetarAutomatic", chbxMetarAutomaticPattern)

            '---------------------------------

            Dim chbxSynopAutomaticPattern As String = ""
            ' The SYNOP string has only eight characters, one per three-hour slot, so position =
            ' hour / 3. Ticking 00 and 15 alone gives "10000100", where the 15 box is position 5.
            If chbxSynopAutomatic00.Checked = True Then chbxSynopAutomaticPattern &= "1" Else chbxSynopAutomaticPattern &= "0"
            If chbxSynopAutomatic03.Checked = True Then chbxSynopAutomaticPattern &= "1" Else chbxSynopAutomaticPattern &= "0"
            If chbxSynopAutomatic06.Checked = True Then chbxSynopAutomaticPattern &= "1" Else chbxSynopAutomaticPattern &= "0"
            If chbxSynopAutomatic09.Checked = True Then chbxSynopAutomaticPattern &= "1" Else chbxSynopAutomaticPattern &= "0"
            If chbxSynopAutomatic12.Checked = True Then chbxSynopAutomaticPattern &= "1" Else chbxSynopAutomaticPattern &= "0"
            If chbxSynopAutomatic15.Checked = True Then chbxSynopAutomaticPattern &= "1" Else chbxSynopAutomaticPattern &= "0"
            If chbxSynopAutomatic18.Checked = True Then chbxSynopAutomaticPattern &= "1" Else chbxSynopAutomaticPattern &= "0"
            If chbxSynopAutomatic21.Checked = True Then chbxSynopAutomaticPattern &= "1" Else chbxSynopAutomaticPattern &= "0"

            ' This write sits outside the inner Try below, so if it throws, the half-automatic
            ' pattern and all the boolean settings are left unwritten.
            mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxSynopAutomatic", chbxSynopAutomaticPattern)


            '---------------------------------
            Try
                ' Wrapped in its own Try, so a failure while building or writing the
                ' half-automatic pattern is ignored and the boolean settings after it are still
                ' saved.
                Dim chbxMetarHalfAutomaticPattern As String = ""

                If chbxMetarHalfAutomatic00.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic01.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic02.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic03.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic04.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic05.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic06.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic07.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic08.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic09.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic10.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic11.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic12.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic13.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic14.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic15.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic16.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic17.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic18.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic19.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic20.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic21.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic22.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"
                If chbxMetarHalfAutomatic23.Checked = True Then chbxMetarHalfAutomaticPattern &= "1" Else chbxMetarHalfAutomaticPattern &= "0"

                ' Uses the same 24-character, hour-indexed layout as the automatic METAR pattern,
                ' under its own value name.
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxMetarHalfAutomatic", chbxMetarHalfAutomaticPattern)

            Catch ex As Exception

            End Try
            '----------------------------------
            If chbxBouyAutomatic.Checked = True Then
                ' The value name keeps the "Bouy" spelling; Load reads the same spelling, so both
                ' sides must change together if it is ever renamed.
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxBouyAutomatic", True)
            Else
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxBouyAutomatic", False)

            End If

            ' Each of these switches is written as a Boolean for its own value name and is read
            ' back with CBool in Load.
            If chbxClimatAutomatic.Checked = True Then
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxClimatAutomatic", True)
            Else
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxClimatAutomatic", False)

            End If

            ' Written in both branches, so after a save completes this value exists in the
            ' registry whether the box is ticked or not.
            If chbxMinMaxAutomatic.Checked = True Then
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxMinMaxAutomatic", True)
            Else
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxMinMaxAutomatic", False)

            End If

            '----------------------------------
            If chbxBufferMetarAutomatic.Checked = True Then
                ' The buffer switches below follow the same pattern, one registry value per check
                ' box, each named after its control.
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxBufferMetarAutomatic", True)
            Else
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxBufferMetarAutomatic", False)

            End If

            If chbxBufferSynopAutomatic.Checked = True Then
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxBufferSynopAutomatic", True)
            Else
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxBufferSynopAutomatic", False)

            End If

            If chbxBufferBuoyAutomatic.Checked = True Then
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxBufferBuoyAutomatic", True)
            Else
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxBufferBuoyAutomatic", False)

            End If

            If chbxBufferClimateAutomatic.Checked = True Then
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxBufferClimateAutomatic", True)
            Else
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxBufferClimateAutomatic", False)

            End If


            ' Last write in the sequence; an exception in any earlier write outside the inner Try
            ' means this one is skipped.
            If chbxBufferMetarHalfAutomatic.Checked = True Then
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxBufferMetarHalfAutomatic", True)
            Else
                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "chbxBufferMetarHalfAutomatic", False)

            End If
        Catch ex As Exception

        End Try

        ' Runs whether or not the saves above succeeded, and nothing tells the user when a write
        ' failed.
        Me.Close()


    End Sub

    Private Sub frmsettingTolid_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Returns False only when the character at position hour is "0"; any other character, such as
    ''' "1", gives True. For the pattern "0100", hour 0 gives False and hour 1 gives True. A pattern
    ''' shorter than hour + 1 characters makes Substring throw, as does a Nothing pattern, and
    ''' callers rely on their Try blocks to absorb that.
    ''' </summary>
    Function RepShouldBeGen(ByVal hour As Byte, ByVal pattern As String) As Boolean
        ' Hour is used directly as a zero-based index, so callers must pass a string position, not
        ' a clock hour, for patterns that are not one character per hour (see the SYNOP group).
        If pattern.Substring(hour, 1) = "0" Then
            Return False
        Else
            Return True

        End If

    End Function

    ''' <summary>
    ''' Each group of settings is read in its own Try, so a missing or malformed value affects only
    ''' its own group and the groups after it are still loaded.
    ''' </summary>
    Private Sub frmsettingTolid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Only a stored value equal to "English" (any letter case, because of Option Compare
            ' Text) selects English; any other value gives Farsi. If GetRegKey throws, neither
            ' method runs and the designer captions stay.
            If mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try

        Try
            ' Decoding stops at the first exception. If the stored string has, say, only 10
            ' characters, boxes 00 to 09 are set, the call for hour 10 throws, and boxes 10 to 23
            ' keep their designer state.
            Dim chbxMetarAutomaticPattern As String = CStr(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "chbxMetarAutomatic"))
            ' Position n of the string drives box n, mirroring the order in which Button2_Click
            ' appends characters.
            chbxMetarAutomatic00.Checked = RepShouldBeGen(0, chbxMetarAutomaticPattern)
            chbxMetarAutomatic01.Checked = RepShouldBeGen(1, chbxMetarAutomaticPattern)
            chbxMetarAutomatic02.Checked = RepShouldBeGen(2, chbxMetarAutomaticPattern)
            chbxMetarAutomatic03.Checked = RepShouldBeGen(3, chbxMetarAutomaticPattern)
            chbxMetarAutomatic04.Checked = RepShouldBeGen(4, chbxMetarAutomaticPattern)
            chbxMetarAutomatic05.Checked = RepShouldBeGen(5, chbxMetarAutomaticPattern)
            chbxMetarAutomatic06.Checked = RepShouldBeGen(6, chbxMetarAutomaticPattern)
            chbxMetarAutomatic07.Checked = RepShouldBeGen(7, chbxMetarAutomaticPattern)
            chbxMetarAutomatic08.Checked = RepShouldBeGen(8, chbxMetarAutomaticPattern)
            chbxMetarAutomatic09.Checked = RepShouldBeGen(9, chbxMetarAutomaticPattern)
            chbxMetarAutomatic10.Checked = RepShouldBeGen(10, chbxMetarAutomaticPattern)
            chbxMetarAutomatic11.Checked = RepShouldBeGen(11, chbxMetarAutomaticPattern)
            chbxMetarAutomatic12.Checked = RepShouldBeGen(12, chbxMetarAutomaticPattern)
            chbxMetarAutomatic13.Checked = RepShouldBeGen(13, chbxMetarAutomaticPattern)
            chbxMetarAutomatic14.Checked = RepShouldBeGen(14, chbxMetarAutomaticPattern)
            chbxMetarAutomatic15.Checked = RepShouldBeGen(15, chbxMetarAutomaticPattern)
            chbxMetarAutomatic16.Checked = RepShouldBeGen(16, chbxMetarAutomaticPattern)
            chbxMetarAutomatic17.Checked = RepShouldBeGen(17, chbxMetarAutomaticPattern)
            chbxMetarAutomatic18.Checked = RepShouldBeGen(18, chbxMetarAutomaticPattern)
            chbxMetarAutomatic19.Checked = RepShouldBeGen(19, chbxMetarAutomaticPattern)
            chbxMetarAutomatic20.Checked = RepShouldBeGen(20, chbxMetarAutomaticPattern)
            chbxMetarAutomatic21.Checked = RepShouldBeGen(21, chbxMetarAutomaticPattern)
            chbxMetarAutomatic22.Checked = RepShouldBeGen(22, chbxMetarAutomaticPattern)
            chbxMetarAutomatic23.Checked = RepShouldBeGen(23, chbxMetarAutomaticPattern)

        Catch ex As Exception

        End Try
        '----------------------------
        Try
            ' Read with the same eight-character layout that Button2_Click writes, one character
            ' per three-hour slot.
            Dim chbxSynopAutomaticPattern As String = CStr(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "chbxSynopAutomatic"))
            chbxSynopAutomatic00.Checked = RepShouldBeGen(0, chbxSynopAutomaticPattern)
            ' The box labelled 03 reads position 1, not 3: the SYNOP string is indexed by slot
            ' (hour / 3), so each box here passes its slot number.
            chbxSynopAutomatic03.Checked = RepShouldBeGen(1, chbxSynopAutomaticPattern)
            chbxSynopAutomatic06.Checked = RepShouldBeGen(2, chbxSynopAutomaticPattern)
            chbxSynopAutomatic09.Checked = RepShouldBeGen(3, chbxSynopAutomaticPattern)
            chbxSynopAutomatic12.Checked = RepShouldBeGen(4, chbxSynopAutomaticPattern)
            chbxSynopAutomatic15.Checked = RepShouldBeGen(5, chbxSynopAutomaticPattern)
            chbxSynopAutomatic18.Checked = RepShouldBeGen(6, chbxSynopAutomaticPattern)
            ' Position 7 is the last one, so a stored SYNOP string needs at least 8 characters for
            ' every box to be set.
            chbxSynopAutomatic21.Checked = RepShouldBeGen(7, chbxSynopAutomaticPattern)


        Catch ex As Exception

        End Try

        '----------------------

        Try
            ' Decoded independently of the automatic METAR pattern, so a bad value in one group
            ' does not block loading the other.
            Dim chbxMetarHalfAutomaticPattern As String = CStr(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "chbxMetarHalfAutomatic"))
            chbxMetarHalfAutomatic00.Checked = RepShouldBeGen(0, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic01.Checked = RepShouldBeGen(1, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic02.Checked = RepShouldBeGen(2, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic03.Checked = RepShouldBeGen(3, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic04.Checked = RepShouldBeGen(4, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic05.Checked = RepShouldBeGen(5, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic06.Checked = RepShouldBeGen(6, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic07.Checked = RepShouldBeGen(7, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic08.Checked = RepShouldBeGen(8, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic09.Checked = RepShouldBeGen(9, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic10.Checked = RepShouldBeGen(10, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic11.Checked = RepShouldBeGen(11, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic12.Checked = RepShouldBeGen(12, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic13.Checked = RepShouldBeGen(13, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic14.Checked = RepShouldBeGen(14, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic15.Checked = RepShouldBeGen(15, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic16.Checked = RepShouldBeGen(16, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic17.Checked = RepShouldBeGen(17, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic18.Checked = RepShouldBeGen(18, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic19.Checked = RepShouldBeGen(19, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic20.Checked = RepShouldBeGen(20, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic21.Checked = RepShouldBeGen(21, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic22.Checked = RepShouldBeGen(22, chbxMetarHalfAutomaticPattern)
            chbxMetarHalfAutomatic23.Checked = RepShouldBeGen(23, chbxMetarHalfAutomaticPattern)

        Catch ex As Exception

        End Try

        '----------------------------
        Try

            ' CBool converts whatever GetRegKey returns; if a value is missing or cannot be
            ' converted, CBool throws and every switch from that line down in this block keeps its
            ' designer state.
            chbxBouyAutomatic.Checked = CBool(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "chbxBouyAutomatic"))
            chbxClimatAutomatic.Checked = CBool(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "chbxClimatAutomatic"))
            chbxMinMaxAutomatic.Checked = CBool(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "chbxMinMaxAutomatic"))

            ' The buffer switches share this Try with the three switches above, so a failure on
            ' any of those also leaves all buffer boxes unread.
            chbxBufferMetarAutomatic.Checked = CBool(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "chbxBufferMetarAutomatic"))
            chbxBufferSynopAutomatic.Checked = CBool(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "chbxBufferSynopAutomatic"))
            chbxBufferBuoyAutomatic.Checked = CBool(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "chbxBufferBuoyAutomatic"))
            chbxBufferClimateAutomatic.Checked = CBool(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "chbxBufferClimateAutomatic"))
            chbxBufferMetarHalfAutomatic.Checked = CBool(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "chbxBufferMetarHalfAutomatic"))
        Catch ex As Exception

        End Try

    End Sub
#Region "Language"
    ''' <summary>
    ''' Fills captions from the English resource set; the Farsi method below sets exactly the same
    ''' controls so the two languages stay in step when a control is added.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Button1.Text = My.Resources.RsrcFrmSettingTolidEng.Button1
            Me.Button2.Text = My.Resources.RsrcFrmSettingTolidEng.Button2

            Me.chbxBufferBuoyAutomatic.Text = My.Resources.RsrcFrmSettingTolidEng.chbxBufferBuoyAutomatic
            Me.chbxBufferClimateAutomatic.Text = My.Resources.RsrcFrmSettingTolidEng.chbxBufferClimateAutomatic
            Me.chbxBufferMetarAutomatic.Text = My.Resources.RsrcFrmSettingTolidEng.chbxBufferMetarAutomatic
            Me.chbxBufferMetarHalfAutomatic.Text = My.Resources.RsrcFrmSettingTolidEng.chbxBufferMetarHalfAutomatic
            Me.chbxBufferSynopAutomatic.Text = My.Resources.RsrcFrmSettingTolidEng.chbxBufferSynopAutomatic
            ' The control and its registry value use the "Bouy" spelling while the resource entry
            ' uses "Buoy"; each name must match its own source.
            Me.chbxBouyAutomatic.Text = My.Resources.RsrcFrmSettingTolidEng.chbxBuoyAutomatic
            Me.chbxClimatAutomatic.Text = My.Resources.RsrcFrmSettingTolidEng.chbxClimatAutomatic
            Me.chbxMinMaxAutomatic.Text = My.Resources.RsrcFrmSettingTolidEng.chbxMinMaxAutomatic

            ' Sets the window title, which is the form's Text property rather than a control
            ' caption.
            Me.Text = My.Resources.RsrcFrmSettingTolidEng.text

            Me.Label5.Text = My.Resources.RsrcFrmSettingTolidEng.Label5
            Me.Label6.Text = My.Resources.RsrcFrmSettingTolidEng.Label6
            Me.Label7.Text = My.Resources.RsrcFrmSettingTolidEng.Label7


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same captions as setToEnglish, drawn from the Farsi resource set; an exception partway
    ''' leaves the remaining controls with their current text.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.Button1.Text = My.Resources.RsrcFrmSettingTolidFarsi.Button1
            Me.Button2.Text = My.Resources.RsrcFrmSettingTolidFarsi.Button2

            Me.chbxBufferBuoyAutomatic.Text = My.Resources.RsrcFrmSettingTolidFarsi.chbxBufferBuoyAutomatic
            Me.chbxBufferClimateAutomatic.Text = My.Resources.RsrcFrmSettingTolidFarsi.chbxBufferClimateAutomatic
            Me.chbxBufferMetarAutomatic.Text = My.Resources.RsrcFrmSettingTolidFarsi.chbxBufferMetarAutomatic
            Me.chbxBufferMetarHalfAutomatic.Text = My.Resources.RsrcFrmSettingTolidFarsi.chbxBufferMetarHalfAutomatic
            Me.chbxBufferSynopAutomatic.Text = My.Resources.RsrcFrmSettingTolidFarsi.chbxBufferSynopAutomatic
            ' As in the English method, the resource name here differs in spelling from the
            ' control name.
            Me.chbxBouyAutomatic.Text = My.Resources.RsrcFrmSettingTolidFarsi.chbxBuoyAutomatic
            Me.chbxClimatAutomatic.Text = My.Resources.RsrcFrmSettingTolidFarsi.chbxClimatAutomatic
            Me.chbxMinMaxAutomatic.Text = My.Resources.RsrcFrmSettingTolidFarsi.chbxMinMaxAutomatic

            Me.Text = My.Resources.RsrcFrmSettingTolidFarsi.text

            Me.Label5.Text = My.Resources.RsrcFrmSettingTolidFarsi.Label5
            Me.Label6.Text = My.Resources.RsrcFrmSettingTolidFarsi.Label6
            Me.Label7.Text = My.Resources.RsrcFrmSettingTolidFarsi.Label7

        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
