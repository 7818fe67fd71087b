' Fills the sensor grid DGRD with a fixed default sensor list for one station, writing every cell
' from literals except the ID, which is built from the station code in stWmocode. Names, types and
' units are the same for every station, so only the IDs change when the code does. A single
' procedure does all the work in straight-line blocks, one per row, each addressing its row by an
' absolute index, so it depends on being the only code adding rows to DGRD while it runs. A
' station-type value read through GetRegKey decides whether the buoy section is appended after the
' common rows. Option Compare Text on this line governs only this file, so the case-insensitive
' matching it gives here does not carry over to other files that later read these names, types or
' units back from the grid.
Option Compare Text

Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports ShamsiCalendar
Imports MiveNex.mdlConfig

Partial Public Class frmChannelsSettingSonati
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the default sensor rows to DGRD: 44 rows for every station, plus 29 more when the
    ''' StationType registry value equals "Buoy". Each row fills the same seven cells: ID, owner,
    ''' combo item, name, type, starting value and unit.
    ''' </summary>
    Sub addSensorDefault()
        ' Every row below is addressed by a fixed index right after its Rows.Add, so the grid must
        ' hold no data rows on entry. If it already has rows, the indexed writes land on those
        ' rows and the newly added ones stay blank.
        DGRD.Rows.Add()
        ' The ID is joined as text and only then turned into a number, so the three-digit suffix
        ' keeps its leading zeros. A station code of 40754 gives "40754001" and so 40754001. Val
        ' returns a Double and stops at the first character it cannot read as part of a number, so
        ' a code with such a character gives a shorter number.
        DGRD.Rows(0).Cells("SenID").Value = Val(stWmocode.ToString & "001")
        ' Every default row, the buoy rows included, is given the owner "ScreenBox".
        DGRD.Rows(0).Cells("SenOwner").Value = "ScreenBox"
        ' Column 5 is taken by position, not by name, so it must stay the combo box column. If
        ' another column type sits at that position, this assignment fails with an invalid cast.
        Dim cb0 As DataGridViewComboBoxCell = DGRD.Rows(0).Cells(5)
        ' The item is added to this cell's own list before Value is set, because a combo cell
        ' whose Value is not among its items raises the grid's DataError when it is shown or
        ' validated. Each cell here ends up with just this one choice.
        cb0.Items.Add("Wind Speed")
        ' The Value written here must be the very same string as the item just added, character
        ' for character. A stray space or a changed letter would leave the cell holding a value
        ' outside its one-item list, because the cell has no other item it could match.
        cb0.Value = "Wind Speed"
        ' Here SenName matches the combo item. Rows 34 to 37 break that pattern, so code must not
        ' assume the two are always equal.
        DGRD.Rows(0).Cells("SenName").Value = "Wind Speed"
        ' SenType groups rows while SenName picks out one. The wind rows use their name as their
        ' type, but later rows share types such as Temperature, Soil Temperature, Virtual or
        ' Radiation.
        DGRD.Rows(0).Cells("SenType").Value = "Wind Speed"
        ' Every sensor, here and below, starts with a value of 0.
        DGRD.Rows(0).Cells("SenValue").Value = 0
        ' Units are plain strings with no shared list or lookup. "C" alone is written on many rows
        ' across several types, so the unit column can group readings by scale but never picks out
        ' a single sensor.
        DGRD.Rows(0).Cells("SenUnit").Value = "m/s"

        ' Rows.Add() returns the new row's index, but that result is not used; the block writes to
        ' the literal index instead. The two agree only while the grid holds exactly as many rows
        ' as the blocks before have added. When the grid shows a new-row placeholder, Rows.Add
        ' inserts above it, so the placeholder does not shift these indices.
        DGRD.Rows.Add()
        ' Row 1 takes the suffix "002". With a station code of 40754 its ID is 40754002, one more
        ' than row 0, so within a station the IDs run in step with the row order.
        DGRD.Rows(1).Cells("SenID").Value = Val(stWmocode.ToString & "002")
        DGRD.Rows(1).Cells("SenOwner").Value = "ScreenBox"
        ' Every block declares its own combo variable (cb0, cb1 and so on) because all of them
        ' live in one procedure. A block copied in to add a sensor needs a new variable name, or
        ' the second Dim of the same name stops the build.
        Dim cb1 As DataGridViewComboBoxCell = DGRD.Rows(1).Cells(5)
        cb1.Items.Add("Wind Direction")
        cb1.Value = "Wind Direction"
        ' Wind Direction uses its name as its type, as Wind Speed does on row 0, so each of the
        ' two wind rows is the sole member of its type.
        DGRD.Rows(1).Cells("SenName").Value = "Wind Direction"
        DGRD.Rows(1).Cells("SenType").Value = "Wind Direction"
        DGRD.Rows(1).Cells("SenValue").Value = 0
        ' The unit "D" is shared with the six buoy current-direction rows further down, so a
        ' filter on this unit returns rows of both the Wind Direction and Current Direction types.
        DGRD.Rows(1).Cells("SenUnit").Value = "D"

        DGRD.Rows.Add()
        ' Val skips blanks, so a code stored as "40 754" still yields 40754003 here. The result is
        ' a Double, which holds whole numbers exactly up to 2^53, enough for any ID of fifteen
        ' digits or fewer, that is a code of up to twelve digits plus the suffix. A code that
        ' begins with a letter gives 0 for every row.
        DGRD.Rows(2).Cells("SenID").Value = Val(stWmocode.ToString & "003")
        DGRD.Rows(2).Cells("SenOwner").Value = "ScreenBox"
        Dim cb2 As DataGridViewComboBoxCell = DGRD.Rows(2).Cells(5)
        cb2.Items.Add("Air Temperature")
        cb2.Value = "Air Temperature"
        ' SenName is written separately from the combo item even where the text is the same.
        ' Renaming a sensor therefore means changing both literals in its block, since nothing in
        ' the grid keeps the two in step.
        DGRD.Rows(2).Cells("SenName").Value = "Air Temperature"
        ' The type is the broader "Temperature", not the row name. A lookup by type and a lookup
        ' by name find different things.
        DGRD.Rows(2).Cells("SenType").Value = "Temperature"
        ' SenValue receives the Integer 0 while SenID holds a Double from Val, so the boxed value
        ' types differ by column. Code that reads them back should convert them rather than cast
        ' to one fixed type.
        DGRD.Rows(2).Cells("SenValue").Value = 0
        DGRD.Rows(2).Cells("SenUnit").Value = "C"

        DGRD.Rows.Add()
        DGRD.Rows(3).Cells("SenID").Value = Val(stWmocode.ToString & "004")
        DGRD.Rows(3).Cells("SenOwner").Value = "ScreenBox"
        Dim cb3 As DataGridViewComboBoxCell = DGRD.Rows(3).Cells(5)
        cb3.Items.Add("Air Pressure")
        cb3.Value = "Air Pressure"
        DGRD.Rows(3).Cells("SenName").Value = "Air Pressure"
        ' Air Pressure is the first of six rows in hPa. The other five (VAPOR PRESSURE, QNH, QFF,
        ' HEIGHT_OF_850 and QFE) are typed Virtual, so "Air Pressure" as a type matches this row
        ' alone.
        DGRD.Rows(3).Cells("SenType").Value = "Air Pressure"
        DGRD.Rows(3).Cells("SenValue").Value = 0
        DGRD.Rows(3).Cells("SenUnit").Value = "hPa"

        DGRD.Rows.Add()
        DGRD.Rows(4).Cells("SenID").Value = Val(stWmocode.ToString & "005")
        DGRD.Rows(4).Cells("SenOwner").Value = "ScreenBox"
        Dim cb4 As DataGridViewComboBoxCell = DGRD.Rows(4).Cells(5)
        cb4.Items.Add("rel. Humidity")
        cb4.Value = "rel. Humidity"
        DGRD.Rows(4).Cells("SenName").Value = "rel. Humidity"
        ' The type "Humidity" appears on this row only. The other humidity-named rows are typed
        ' Soil Moisture or Virtual, so a filter on this type returns exactly one row.
        DGRD.Rows(4).Cells("SenType").Value = "Humidity"
        DGRD.Rows(4).Cells("SenValue").Value = 0
        DGRD.Rows(4).Cells("SenUnit").Value = "%"

        DGRD.Rows.Add()
        DGRD.Rows(5).Cells("SenID").Value = Val(stWmocode.ToString & "006")
        DGRD.Rows(5).Cells("SenOwner").Value = "ScreenBox"
        Dim cb5 As DataGridViewComboBoxCell = DGRD.Rows(5).Cells(5)
        cb5.Items.Add("Radiation")
        cb5.Value = "Radiation"
        DGRD.Rows(5).Cells("SenName").Value = "Radiation"
        DGRD.Rows(5).Cells("SenType").Value = "Radiation"
        DGRD.Rows(5).Cells("SenValue").Value = 0
        ' The unit "w/m2" is also written on the Sun Shine row and on ReflectedRad and Diffused
        ' near the end of the common set, so it cannot tell sunshine from radiation. SenType can.
        DGRD.Rows(5).Cells("SenUnit").Value = "w/m2"

        DGRD.Rows.Add()
        DGRD.Rows(6).Cells("SenID").Value = Val(stWmocode.ToString & "007")
        DGRD.Rows(6).Cells("SenOwner").Value = "ScreenBox"
        Dim cb6 As DataGridViewComboBoxCell = DGRD.Rows(6).Cells(5)
        cb6.Items.Add("Rain")
        cb6.Value = "Rain"
        DGRD.Rows(6).Cells("SenName").Value = "Rain"
        ' Rain is typed "Precipitation", while the later RainIndensity row keeps a type of its
        ' own. Both report in mm, as does Water Level on the next row, so three different types
        ' share that unit.
        DGRD.Rows(6).Cells("SenType").Value = "Precipitation"
        DGRD.Rows(6).Cells("SenValue").Value = 0
        DGRD.Rows(6).Cells("SenUnit").Value = "mm"

        DGRD.Rows.Add()
        DGRD.Rows(7).Cells("SenID").Value = Val(stWmocode.ToString & "008")
        DGRD.Rows(7).Cells("SenOwner").Value = "ScreenBox"
        Dim cb7 As DataGridViewComboBoxCell = DGRD.Rows(7).Cells(5)
        cb7.Items.Add("Water Level")
        cb7.Value = "Water Level"
        DGRD.Rows(7).Cells("SenName").Value = "Water Level"
        DGRD.Rows(7).Cells("SenType").Value = "Water Level"
        DGRD.Rows(7).Cells("SenValue").Value = 0
        DGRD.Rows(7).Cells("SenUnit").Value = "mm"

        DGRD.Rows.Add()
        DGRD.Rows(8).Cells("SenID").Value = Val(stWmocode.ToString & "009")
        DGRD.Rows(8).Cells("SenOwner").Value = "ScreenBox"
        Dim cb8 As DataGridViewComboBoxCell = DGRD.Rows(8).Cells(5)
        cb8.Items.Add("Evaporation")
        cb8.Value = "Evaporation"
        DGRD.Rows(8).Cells("SenName").Value = "Evaporation"
        DGRD.Rows(8).Cells("SenType").Value = "Evaporation"
        DGRD.Rows(8).Cells("SenValue").Value = 0
        ' The unit "-" is used here and on the PresentWeather row only, so a filter on it returns
        ' just those two rows.
        DGRD.Rows(8).Cells("SenUnit").Value = "-"

        DGRD.Rows.Add()
        ' The suffix is always the row index plus one, padded to three digits; row 9 gets "010".
        ' IDs stay unique within a station only while both rules hold, and three digits leave room
        ' for at most 999 rows.
        DGRD.Rows(9).Cells("SenID").Value = Val(stWmocode.ToString & "010")
        DGRD.Rows(9).Cells("SenOwner").Value = "ScreenBox"
        Dim cb9 As DataGridViewComboBoxCell = DGRD.Rows(9).Cells(5)
        cb9.Items.Add("Sun Shine")
        cb9.Value = "Sun Shine"
        DGRD.Rows(9).Cells("SenName").Value = "Sun Shine"
        ' Sun Shine gets a type of its own, so it is not counted among the Radiation rows even
        ' though it shares their unit.
        DGRD.Rows(9).Cells("SenType").Value = "Sun Shine"
        DGRD.Rows(9).Cells("SenValue").Value = 0
        DGRD.Rows(9).Cells("SenUnit").Value = "w/m2"

        DGRD.Rows.Add()
        DGRD.Rows(10).Cells("SenID").Value = Val(stWmocode.ToString & "011")
        DGRD.Rows(10).Cells("SenOwner").Value = "ScreenBox"
        Dim cb10 As DataGridViewComboBoxCell = DGRD.Rows(10).Cells(5)
        cb10.Items.Add("Surface Temperature")
        cb10.Value = "Surface Temperature"
        DGRD.Rows(10).Cells("SenName").Value = "Surface Temperature"
        ' Surface Temperature is its own type, apart from both Temperature (row 2) and Soil
        ' Temperature (the next six rows). A filter on any one of those three types leaves out the
        ' rows of the other two.
        DGRD.Rows(10).Cells("SenType").Value = "Surface Temperature"
        DGRD.Rows(10).Cells("SenValue").Value = 0
        DGRD.Rows(10).Cells("SenUnit").Value = "C"

        DGRD.Rows.Add()
        DGRD.Rows(11).Cells("SenID").Value = Val(stWmocode.ToString & "012")
        DGRD.Rows(11).Cells("SenOwner").Value = "ScreenBox"
        Dim cb11 As DataGridViewComboBoxCell = DGRD.Rows(11).Cells(5)
        ' The six soil temperature rows (5, 10, 20, 30, 50 and 100 cm) share the type "Soil
        ' Temperature". Only the depth in the name tells them apart.
        cb11.Items.Add("Soil Temperature 5cm")
        cb11.Value = "Soil Temperature 5cm"
        DGRD.Rows(11).Cells("SenName").Value = "Soil Temperature 5cm"
        ' The soil temperature rows run by rising depth from index 11 (suffix 012) to index 16
        ' (suffix 017). Only the row order and the name carry the depth, so inserting a new depth
        ' in the middle means rewriting the index and suffix literals of every block after it.
        DGRD.Rows(11).Cells("SenType").Value = "Soil Temperature"
        DGRD.Rows(11).Cells("SenValue").Value = 0
        DGRD.Rows(11).Cells("SenUnit").Value = "C"

        DGRD.Rows.Add()
        DGRD.Rows(12).Cells("SenID").Value = Val(stWmocode.ToString & "013")
        DGRD.Rows(12).Cells("SenOwner").Value = "ScreenBox"
        Dim cb12 As DataGridViewComboBoxCell = DGRD.Rows(12).Cells(5)
        cb12.Items.Add("Soil Temperature 10cm")
        cb12.Value = "Soil Temperature 10cm"
        DGRD.Rows(12).Cells("SenName").Value = "Soil Temperature 10cm"
        ' The depth is written into the text with no space before "cm", as in "10cm". Code that
        ' parses the depth out of SenName must handle the number and the unit run together.
        DGRD.Rows(12).Cells("SenType").Value = "Soil Temperature"
        DGRD.Rows(12).Cells("SenValue").Value = 0
        DGRD.Rows(12).Cells("SenUnit").Value = "C"

        DGRD.Rows.Add()
        DGRD.Rows(13).Cells("SenID").Value = Val(stWmocode.ToString & "014")
        DGRD.Rows(13).Cells("SenOwner").Value = "ScreenBox"
        Dim cb13 As DataGridViewComboBoxCell = DGRD.Rows(13).Cells(5)
        cb13.Items.Add("Soil Temperature 20cm")
        cb13.Value = "Soil Temperature 20cm"
        DGRD.Rows(13).Cells("SenName").Value = "Soil Temperature 20cm"
        DGRD.Rows(13).Cells("SenType").Value = "Soil Temperature"
        DGRD.Rows(13).Cells("SenValue").Value = 0
        DGRD.Rows(13).Cells("SenUnit").Value = "C"

        DGRD.Rows.Add()
        DGRD.Rows(14).Cells("SenID").Value = Val(stWmocode.ToString & "015")
        DGRD.Rows(14).Cells("SenOwner").Value = "ScreenBox"
        Dim cb14 As DataGridViewComboBoxCell = DGRD.Rows(14).Cells(5)
        cb14.Items.Add("Soil Temperature 30cm")
        cb14.Value = "Soil Temperature 30cm"
        DGRD.Rows(14).Cells("SenName").Value = "Soil Temperature 30cm"
        DGRD.Rows(14).Cells("SenType").Value = "Soil Temperature"
        DGRD.Rows(14).Cells("SenValue").Value = 0
        DGRD.Rows(14).Cells("SenUnit").Value = "C"

        DGRD.Rows.Add()
        DGRD.Rows(15).Cells("SenID").Value = Val(stWmocode.ToString & "016")
        DGRD.Rows(15).Cells("SenOwner").Value = "ScreenBox"
        Dim cb15 As DataGridViewComboBoxCell = DGRD.Rows(15).Cells(5)
        cb15.Items.Add("Soil Temperature 50cm")
        cb15.Value = "Soil Temperature 50cm"
        DGRD.Rows(15).Cells("SenName").Value = "Soil Temperature 50cm"
        DGRD.Rows(15).Cells("SenType").Value = "Soil Temperature"
        DGRD.Rows(15).Cells("SenValue").Value = 0
        DGRD.Rows(15).Cells("SenUnit").Value = "C"

        DGRD.Rows.Add()
        DGRD.Rows(16).Cells("SenID").Value = Val(stWmocode.ToString & "017")
        DGRD.Rows(16).Cells("SenOwner").Value = "ScreenBox"
        Dim cb16 As DataGridViewComboBoxCell = DGRD.Rows(16).Cells(5)
        cb16.Items.Add("Soil Temperature 100cm")
        cb16.Value = "Soil Temperature 100cm"
        DGRD.Rows(16).Cells("SenName").Value = "Soil Temperature 100cm"
        DGRD.Rows(16).Cells("SenType").Value = "Soil Temperature"
        DGRD.Rows(16).Cells("SenValue").Value = 0
        DGRD.Rows(16).Cells("SenUnit").Value = "C"

        DGRD.Rows.Add()
        DGRD.Rows(17).Cells("SenID").Value = Val(stWmocode.ToString & "018")
        DGRD.Rows(17).Cells("SenOwner").Value = "ScreenBox"
        Dim cb17 As DataGridViewComboBoxCell = DGRD.Rows(17).Cells(5)
        ' The seven soil rows from here to row 23 add a 70 cm depth that the temperature series
        ' lacks. They carry the type "Soil Moisture" even though their names say Humidity, so a
        ' search on one word will not find the other.
        cb17.Items.Add("Soil Humidity 5cm")
        cb17.Value = "Soil Humidity 5cm"
        DGRD.Rows(17).Cells("SenName").Value = "Soil Humidity 5cm"
        ' Every row in the moisture series has the unit "%", the same as rel. Humidity on row 4
        ' and RELATIVE HUMIDITY on row 24, so the percent unit spans three types.
        DGRD.Rows(17).Cells("SenType").Value = "Soil Moisture"
        DGRD.Rows(17).Cells("SenValue").Value = 0
        DGRD.Rows(17).Cells("SenUnit").Value = "%"

        DGRD.Rows.Add()
        DGRD.Rows(18).Cells("SenID").Value = Val(stWmocode.ToString & "019")
        DGRD.Rows(18).Cells("SenOwner").Value = "ScreenBox"
        Dim cb18 As DataGridViewComboBoxCell = DGRD.Rows(18).Cells(5)
        cb18.Items.Add("Soil Humidity 10cm")
        cb18.Value = "Soil Humidity 10cm"
        DGRD.Rows(18).Cells("SenName").Value = "Soil Humidity 10cm"
        DGRD.Rows(18).Cells("SenType").Value = "Soil Moisture"
        DGRD.Rows(18).Cells("SenValue").Value = 0
        DGRD.Rows(18).Cells("SenUnit").Value = "%"

        DGRD.Rows.Add()
        DGRD.Rows(19).Cells("SenID").Value = Val(stWmocode.ToString & "020")
        DGRD.Rows(19).Cells("SenOwner").Value = "ScreenBox"
        Dim cb19 As DataGridViewComboBoxCell = DGRD.Rows(19).Cells(5)
        cb19.Items.Add("Soil Humidity 20cm")
        cb19.Value = "Soil Humidity 20cm"
        DGRD.Rows(19).Cells("SenName").Value = "Soil Humidity 20cm"
        DGRD.Rows(19).Cells("SenType").Value = "Soil Moisture"
        DGRD.Rows(19).Cells("SenValue").Value = 0
        DGRD.Rows(19).Cells("SenUnit").Value = "%"

        DGRD.Rows.Add()
        DGRD.Rows(20).Cells("SenID").Value = Val(stWmocode.ToString & "021")
        DGRD.Rows(20).Cells("SenOwner").Value = "ScreenBox"
        Dim cb20 As DataGridViewComboBoxCell = DGRD.Rows(20).Cells(5)
        cb20.Items.Add("Soil Humidity 30cm")
        cb20.Value = "Soil Humidity 30cm"
        DGRD.Rows(20).Cells("SenName").Value = "Soil Humidity 30cm"
        DGRD.Rows(20).Cells("SenType").Value = "Soil Moisture"
        DGRD.Rows(20).Cells("SenValue").Value = 0
        DGRD.Rows(20).Cells("SenUnit").Value = "%"

        DGRD.Rows.Add()
        DGRD.Rows(21).Cells("SenID").Value = Val(stWmocode.ToString & "022")
        DGRD.Rows(21).Cells("SenOwner").Value = "ScreenBox"
        Dim cb21 As DataGridViewComboBoxCell = DGRD.Rows(21).Cells(5)
        cb21.Items.Add("Soil Humidity 50cm")
        cb21.Value = "Soil Humidity 50cm"
        DGRD.Rows(21).Cells("SenName").Value = "Soil Humidity 50cm"
        DGRD.Rows(21).Cells("SenType").Value = "Soil Moisture"
        DGRD.Rows(21).Cells("SenValue").Value = 0
        DGRD.Rows(21).Cells("SenUnit").Value = "%"

        DGRD.Rows.Add()
        DGRD.Rows(22).Cells("SenID").Value = Val(stWmocode.ToString & "023")
        DGRD.Rows(22).Cells("SenOwner").Value = "ScreenBox"
        Dim cb22 As DataGridViewComboBoxCell = DGRD.Rows(22).Cells(5)
        cb22.Items.Add("Soil Humidity 70cm")
        cb22.Value = "Soil Humidity 70cm"
        DGRD.Rows(22).Cells("SenName").Value = "Soil Humidity 70cm"
        ' Because of this extra depth the moisture series has seven rows against six for
        ' temperature, so index 23 rather than 22 holds the 100 cm moisture row.
        DGRD.Rows(22).Cells("SenType").Value = "Soil Moisture"
        DGRD.Rows(22).Cells("SenValue").Value = 0
        DGRD.Rows(22).Cells("SenUnit").Value = "%"

        DGRD.Rows.Add()
        DGRD.Rows(23).Cells("SenID").Value = Val(stWmocode.ToString & "024")
        DGRD.Rows(23).Cells("SenOwner").Value = "ScreenBox"
        Dim cb23 As DataGridViewComboBoxCell = DGRD.Rows(23).Cells(5)
        cb23.Items.Add("Soil Humidity 100cm")
        cb23.Value = "Soil Humidity 100cm"
        DGRD.Rows(23).Cells("SenName").Value = "Soil Humidity 100cm"
        DGRD.Rows(23).Cells("SenType").Value = "Soil Moisture"
        DGRD.Rows(23).Cells("SenValue").Value = 0
        ' Row 23, suffix 024, is the last soil row. The Virtual block starts on the next index.
        DGRD.Rows(23).Cells("SenUnit").Value = "%"

        DGRD.Rows.Add()
        DGRD.Rows(24).Cells("SenID").Value = Val(stWmocode.ToString & "025")
        DGRD.Rows(24).Cells("SenOwner").Value = "ScreenBox"
        Dim cb24 As DataGridViewComboBoxCell = DGRD.Rows(24).Cells(5)
        ' This name differs from row 4's "rel. Humidity" and has its own type. The two rows
        ' coexist, and a lookup by name reaches only one of them.
        cb24.Items.Add("RELATIVE HUMIDITY")
        cb24.Value = "RELATIVE HUMIDITY"
        DGRD.Rows(24).Cells("SenName").Value = "RELATIVE HUMIDITY"
        ' Rows 24 to 33 all share the type "Virtual". A type filter returns all ten of them, and
        ' only the name distinguishes one from another.
        DGRD.Rows(24).Cells("SenType").Value = "Virtual"
        DGRD.Rows(24).Cells("SenValue").Value = 0
        DGRD.Rows(24).Cells("SenUnit").Value = "%"

        DGRD.Rows.Add()
        DGRD.Rows(25).Cells("SenID").Value = Val(stWmocode.ToString & "026")
        DGRD.Rows(25).Cells("SenOwner").Value = "ScreenBox"
        Dim cb25 As DataGridViewComboBoxCell = DGRD.Rows(25).Cells(5)
        ' Names in the Virtual block mix capitals ("VAPOR PRESSURE", "QNH") with lower case
        ' ("dewpoint", "wet temperature"). Comparisons in this file ignore case, but code in a
        ' file under Option Compare Binary must match the letters exactly.
        cb25.Items.Add("VAPOR PRESSURE")
        cb25.Value = "VAPOR PRESSURE"
        DGRD.Rows(25).Cells("SenName").Value = "VAPOR PRESSURE"
        DGRD.Rows(25).Cells("SenType").Value = "Virtual"
        DGRD.Rows(25).Cells("SenValue").Value = 0
        DGRD.Rows(25).Cells("SenUnit").Value = "hPa"

        DGRD.Rows.Add()
        DGRD.Rows(26).Cells("SenID").Value = Val(stWmocode.ToString & "027")
        DGRD.Rows(26).Cells("SenOwner").Value = "ScreenBox"
        Dim cb26 As DataGridViewComboBoxCell = DGRD.Rows(26).Cells(5)
        cb26.Items.Add("QNH")
        cb26.Value = "QNH"
        ' QNH and QNH Inch are separate rows with their own IDs, one in hPa and one in inHg.
        ' Nothing in the grid links them, both start at 0, and this routine sets up no relation
        ' between their values.
        DGRD.Rows(26).Cells("SenName").Value = "QNH"
        DGRD.Rows(26).Cells("SenType").Value = "Virtual"
        DGRD.Rows(26).Cells("SenValue").Value = 0
        DGRD.Rows(26).Cells("SenUnit").Value = "hPa"

        DGRD.Rows.Add()
        DGRD.Rows(27).Cells("SenID").Value = Val(stWmocode.ToString & "028")
        DGRD.Rows(27).Cells("SenOwner").Value = "ScreenBox"
        Dim cb27 As DataGridViewComboBoxCell = DGRD.Rows(27).Cells(5)
        cb27.Items.Add("QNH Inch")
        cb27.Value = "QNH Inch"
        DGRD.Rows(27).Cells("SenName").Value = "QNH Inch"
        DGRD.Rows(27).Cells("SenType").Value = "Virtual"
        DGRD.Rows(27).Cells("SenValue").Value = 0
        ' The unit inHg appears on this row only, so it is the one row that a filter on that unit
        ' can find.
        DGRD.Rows(27).Cells("SenUnit").Value = "inHg"

        DGRD.Rows.Add()
        DGRD.Rows(28).Cells("SenID").Value = Val(stWmocode.ToString & "029")
        DGRD.Rows(28).Cells("SenOwner").Value = "ScreenBox"
        Dim cb28 As DataGridViewComboBoxCell = DGRD.Rows(28).Cells(5)
        cb28.Items.Add("QFF")
        cb28.Value = "QFF"
        DGRD.Rows(28).Cells("SenName").Value = "QFF"
        DGRD.Rows(28).Cells("SenType").Value = "Virtual"
        DGRD.Rows(28).Cells("SenValue").Value = 0
        DGRD.Rows(28).Cells("SenUnit").Value = "hPa"

        DGRD.Rows.Add()
        DGRD.Rows(29).Cells("SenID").Value = Val(stWmocode.ToString & "030")
        DGRD.Rows(29).Cells("SenOwner").Value = "ScreenBox"
        Dim cb29 As DataGridViewComboBoxCell = DGRD.Rows(29).Cells(5)
        ' This row and the next differ in name only by the "_m" suffix, and in unit by m against
        ' hPa. Any lookup by name must match the full text to reach the right one.
        cb29.Items.Add("HEIGHT_OF_850_m")
        cb29.Value = "HEIGHT_OF_850_m"
        DGRD.Rows(29).Cells("SenName").Value = "HEIGHT_OF_850_m"
        DGRD.Rows(29).Cells("SenType").Value = "Virtual"
        DGRD.Rows(29).Cells("SenValue").Value = 0
        DGRD.Rows(29).Cells("SenUnit").Value = "m"

        DGRD.Rows.Add()
        DGRD.Rows(30).Cells("SenID").Value = Val(stWmocode.ToString & "031")
        DGRD.Rows(30).Cells("SenOwner").Value = "ScreenBox"
        Dim cb30 As DataGridViewComboBoxCell = DGRD.Rows(30).Cells(5)
        cb30.Items.Add("HEIGHT_OF_850")
        cb30.Value = "HEIGHT_OF_850"
        DGRD.Rows(30).Cells("SenName").Value = "HEIGHT_OF_850"
        DGRD.Rows(30).Cells("SenType").Value = "Virtual"
        DGRD.Rows(30).Cells("SenValue").Value = 0
        DGRD.Rows(30).Cells("SenUnit").Value = "hPa"

        DGRD.Rows.Add()
        DGRD.Rows(31).Cells("SenID").Value = Val(stWmocode.ToString & "032")
        DGRD.Rows(31).Cells("SenOwner").Value = "ScreenBox"
        Dim cb31 As DataGridViewComboBoxCell = DGRD.Rows(31).Cells(5)
        cb31.Items.Add("QFE")
        cb31.Value = "QFE"
        ' QFE comes after the two HEIGHT_OF_850 rows rather than next to QNH and QFF, so the
        ' pressure rows in this block are not contiguous. Code has to find them by name, not by a
        ' range of indices.
        DGRD.Rows(31).Cells("SenName").Value = "QFE"
        DGRD.Rows(31).Cells("SenType").Value = "Virtual"
        DGRD.Rows(31).Cells("SenValue").Value = 0
        DGRD.Rows(31).Cells("SenUnit").Value = "hPa"

        DGRD.Rows.Add()
        DGRD.Rows(32).Cells("SenID").Value = Val(stWmocode.ToString & "033")
        DGRD.Rows(32).Cells("SenOwner").Value = "ScreenBox"
        Dim cb32 As DataGridViewComboBoxCell = DGRD.Rows(32).Cells(5)
        cb32.Items.Add("dewpoint")
        cb32.Value = "dewpoint"
        ' dewpoint and wet temperature are in C but typed Virtual, so a filter on the Temperature
        ' type from row 2 does not include them.
        DGRD.Rows(32).Cells("SenName").Value = "dewpoint"
        DGRD.Rows(32).Cells("SenType").Value = "Virtual"
        DGRD.Rows(32).Cells("SenValue").Value = 0
        DGRD.Rows(32).Cells("SenUnit").Value = "C"

        DGRD.Rows.Add()
        DGRD.Rows(33).Cells("SenID").Value = Val(stWmocode.ToString & "034")
        DGRD.Rows(33).Cells("SenOwner").Value = "ScreenBox"
        Dim cb33 As DataGridViewComboBoxCell = DGRD.Rows(33).Cells(5)
        cb33.Items.Add("wet temperature")
        cb33.Value = "wet temperature"
        DGRD.Rows(33).Cells("SenName").Value = "wet temperature"
        DGRD.Rows(33).Cells("SenType").Value = "Virtual"
        DGRD.Rows(33).Cells("SenValue").Value = 0
        DGRD.Rows(33).Cells("SenUnit").Value = "C"

        DGRD.Rows.Add()
        DGRD.Rows(34).Cells("SenID").Value = Val(stWmocode.ToString & "035")
        DGRD.Rows(34).Cells("SenOwner").Value = "ScreenBox"
        Dim cb34 As DataGridViewComboBoxCell = DGRD.Rows(34).Cells(5)
        cb34.Items.Add("Hail")
        cb34.Value = "Hail"
        ' For the four manual-input rows (34 to 37), SenName is the shared "Phenomenon" and the
        ' specific phenomenon is held only in the combo cell. Code that needs to tell these rows
        ' apart has to read column 5, not SenName.
        DGRD.Rows(34).Cells("SenName").Value = "Phenomenon"
        ' The four manual-input rows share SenName, SenType and unit. The ID (suffixes 035 to 038)
        ' and the combo item are the only cells that differ among them.
        DGRD.Rows(34).Cells("SenType").Value = "Manual Input"
        DGRD.Rows(34).Cells("SenValue").Value = 0
        DGRD.Rows(34).Cells("SenUnit").Value = "C"

        DGRD.Rows.Add()
        DGRD.Rows(35).Cells("SenID").Value = Val(stWmocode.ToString & "036")
        DGRD.Rows(35).Cells("SenOwner").Value = "ScreenBox"
        Dim cb35 As DataGridViewComboBoxCell = DGRD.Rows(35).Cells(5)
        cb35.Items.Add("Thunder Storme")
        cb35.Value = "Thunder Storme"
        DGRD.Rows(35).Cells("SenName").Value = "Phenomenon"
        DGRD.Rows(35).Cells("SenType").Value = "Manual Input"
        ' Manual-input rows start at 0 like the measured rows, so a zero in SenValue does not by
        ' itself show whether a value was ever entered.
        DGRD.Rows(35).Cells("SenValue").Value = 0
        DGRD.Rows(35).Cells("SenUnit").Value = "C"

        DGRD.Rows.Add()
        DGRD.Rows(36).Cells("SenID").Value = Val(stWmocode.ToString & "037")
        DGRD.Rows(36).Cells("SenOwner").Value = "ScreenBox"
        Dim cb36 As DataGridViewComboBoxCell = DGRD.Rows(36).Cells(5)
        ' Snow Depth and Visibility sit in the manual-input group rather than among the measured
        ' rows, so their type is Manual Input and not a quantity of their own.
        cb36.Items.Add("Snow Depth")
        cb36.Value = "Snow Depth"
        DGRD.Rows(36).Cells("SenName").Value = "Phenomenon"
        DGRD.Rows(36).Cells("SenType").Value = "Manual Input"
        DGRD.Rows(36).Cells("SenValue").Value = 0
        DGRD.Rows(36).Cells("SenUnit").Value = "C"

        DGRD.Rows.Add()
        DGRD.Rows(37).Cells("SenID").Value = Val(stWmocode.ToString & "038")
        DGRD.Rows(37).Cells("SenOwner").Value = "ScreenBox"
        Dim cb37 As DataGridViewComboBoxCell = DGRD.Rows(37).Cells(5)
        cb37.Items.Add("Visibility")
        cb37.Value = "Visibility"
        DGRD.Rows(37).Cells("SenName").Value = "Phenomenon"
        DGRD.Rows(37).Cells("SenType").Value = "Manual Input"
        DGRD.Rows(37).Cells("SenValue").Value = 0
        DGRD.Rows(37).Cells("SenUnit").Value = "C"

        DGRD.Rows.Add()
        DGRD.Rows(38).Cells("SenID").Value = Val(stWmocode.ToString & "039")
        DGRD.Rows(38).Cells("SenOwner").Value = "ScreenBox"
        Dim cb38 As DataGridViewComboBoxCell = DGRD.Rows(38).Cells(5)
        ' From here to row 41, each row's type is the same as its name, so each row is the only
        ' member of its type.
        cb38.Items.Add("WindRun")
        cb38.Value = "WindRun"
        DGRD.Rows(38).Cells("SenName").Value = "WindRun"
        DGRD.Rows(38).Cells("SenType").Value = "WindRun"
        DGRD.Rows(38).Cells("SenValue").Value = 0
        ' WindRun has a type of its own, apart from Wind Speed on row 0, though both carry the
        ' unit "m/s". A filter on that unit returns both rows.
        DGRD.Rows(38).Cells("SenUnit").Value = "m/s"

        DGRD.Rows.Add()
        DGRD.Rows(39).Cells("SenID").Value = Val(stWmocode.ToString & "040")
        DGRD.Rows(39).Cells("SenOwner").Value = "ScreenBox"
        Dim cb39 As DataGridViewComboBoxCell = DGRD.Rows(39).Cells(5)
        cb39.Items.Add("WaterTemp")
        cb39.Value = "WaterTemp"
        DGRD.Rows(39).Cells("SenName").Value = "WaterTemp"
        DGRD.Rows(39).Cells("SenType").Value = "WaterTemp"
        DGRD.Rows(39).Cells("SenValue").Value = 0
        ' WaterTemp carries a lower-case "c" where the other temperature rows carry "C". The two
        ' are equal under this file's text comparison but differ under an ordinal or binary
        ' comparison.
        DGRD.Rows(39).Cells("SenUnit").Value = "c"

        DGRD.Rows.Add()
        DGRD.Rows(40).Cells("SenID").Value = Val(stWmocode.ToString & "041")
        DGRD.Rows(40).Cells("SenOwner").Value = "ScreenBox"
        Dim cb40 As DataGridViewComboBoxCell = DGRD.Rows(40).Cells(5)
        cb40.Items.Add("RainIndensity")
        cb40.Value = "RainIndensity"
        DGRD.Rows(40).Cells("SenName").Value = "RainIndensity"
        ' RainIndensity keeps the same spelling in the combo item, the name and the type, so any
        ' lookup must use exactly those letters.
        DGRD.Rows(40).Cells("SenType").Value = "RainIndensity"
        DGRD.Rows(40).Cells("SenValue").Value = 0
        DGRD.Rows(40).Cells("SenUnit").Value = "mm"

        DGRD.Rows.Add()
        DGRD.Rows(41).Cells("SenID").Value = Val(stWmocode.ToString & "042")
        DGRD.Rows(41).Cells("SenOwner").Value = "ScreenBox"
        Dim cb41 As DataGridViewComboBoxCell = DGRD.Rows(41).Cells(5)
        cb41.Items.Add("PresentWeather")
        cb41.Value = "PresentWeather"
        DGRD.Rows(41).Cells("SenName").Value = "PresentWeather"
        DGRD.Rows(41).Cells("SenType").Value = "PresentWeather"
        DGRD.Rows(41).Cells("SenValue").Value = 0
        DGRD.Rows(41).Cells("SenUnit").Value = "-"

        DGRD.Rows.Add()
        DGRD.Rows(42).Cells("SenID").Value = Val(stWmocode.ToString & "043")
        DGRD.Rows(42).Cells("SenOwner").Value = "ScreenBox"
        Dim cb42 As DataGridViewComboBoxCell = DGRD.Rows(42).Cells(5)
        cb42.Items.Add("ReflectedRad")
        cb42.Value = "ReflectedRad"
        DGRD.Rows(42).Cells("SenName").Value = "ReflectedRad"
        ' This row and the next share the type "Radiation" with row 5. A filter on that type
        ' returns three rows, told apart only by name.
        DGRD.Rows(42).Cells("SenType").Value = "Radiation"
        DGRD.Rows(42).Cells("SenValue").Value = 0
        DGRD.Rows(42).Cells("SenUnit").Value = "w/m2"

        DGRD.Rows.Add()
        DGRD.Rows(43).Cells("SenID").Value = Val(stWmocode.ToString & "044")
        DGRD.Rows(43).Cells("SenOwner").Value = "ScreenBox"
        Dim cb43 As DataGridViewComboBoxCell = DGRD.Rows(43).Cells(5)
        cb43.Items.Add("Diffused")
        cb43.Value = "Diffused"
        DGRD.Rows(43).Cells("SenName").Value = "Diffused"
        ' Diffused is the last common row, index 43 with suffix 044. A station that fails the buoy
        ' test ends its list here.
        DGRD.Rows(43).Cells("SenType").Value = "Radiation"
        DGRD.Rows(43).Cells("SenValue").Value = 0
        DGRD.Rows(43).Cells("SenUnit").Value = "w/m2"

        ' The buoy rows 44 to 72 rely on rows 0 to 43 having been added just above, because their
        ' indices are fixed. Option Compare Text makes this comparison ignore case, so "buoy" or
        ' "BUOY" also match.
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            ' Inside the If, Rows.Add runs before any indexed write. When the test passes, the
            ' grid already has 45 rows and index 44 exists.
            DGRD.Rows.Add()
            ' Buoy IDs carry on with the same numbering, 045 through 073, so a buoy station's list
            ' runs to 73 rows.
            DGRD.Rows(44).Cells("SenID").Value = Val(stWmocode.ToString & "045")
            DGRD.Rows(44).Cells("SenOwner").Value = "ScreenBox"
            Dim cb44 As DataGridViewComboBoxCell = DGRD.Rows(44).Cells(5)
            ' Current direction, current speed, salinity and sea temperature each get six numbered
            ' rows, 1 to 6. The two wave quantities get 1 and 2. The number is part of both the
            ' combo item and SenName, while SenType is shared across the group.
            cb44.Items.Add("Current Direction 1")
            cb44.Value = "Current Direction 1"
            DGRD.Rows(44).Cells("SenName").Value = "Current Direction 1"
            ' The buoy groups take these suffixes: current direction 045 to 050, current speed 051
            ' to 056, salinity 057 to 062, sea temperature 063 to 068, wave period 069 and 070,
            ' wave height 071 and 072, and the last row 073.
            DGRD.Rows(44).Cells("SenType").Value = "Current Direction"
            DGRD.Rows(44).Cells("SenValue").Value = 0
            DGRD.Rows(44).Cells("SenUnit").Value = "D"
        End If
        ' Each block reads the registry value again instead of reusing the first answer. All the
        ' reads must return the same result. If an earlier block is skipped and a later one runs,
        ' Rows.Add creates a lower index than the one written to, and the indexed access throws.
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            ' Each of the 29 buoy blocks evaluates its own GetRegKey call, so the value is read 29
            ' times whether or not the station is a buoy.
            DGRD.Rows.Add()
            DGRD.Rows(45).Cells("SenID").Value = Val(stWmocode.ToString & "046")
            DGRD.Rows(45).Cells("SenOwner").Value = "ScreenBox"
            Dim cb45 As DataGridViewComboBoxCell = DGRD.Rows(45).Cells(5)
            cb45.Items.Add("Current Direction 2")
            cb45.Value = "Current Direction 2"
            DGRD.Rows(45).Cells("SenName").Value = "Current Direction 2"
            DGRD.Rows(45).Cells("SenType").Value = "Current Direction"
            DGRD.Rows(45).Cells("SenValue").Value = 0
            DGRD.Rows(45).Cells("SenUnit").Value = "D"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(46).Cells("SenID").Value = Val(stWmocode.ToString & "047")
            DGRD.Rows(46).Cells("SenOwner").Value = "ScreenBox"
            Dim cb46 As DataGridViewComboBoxCell = DGRD.Rows(46).Cells(5)
            cb46.Items.Add("Current Direction 3")
            cb46.Value = "Current Direction 3"
            DGRD.Rows(46).Cells("SenName").Value = "Current Direction 3"
            DGRD.Rows(46).Cells("SenType").Value = "Current Direction"
            DGRD.Rows(46).Cells("SenValue").Value = 0
            DGRD.Rows(46).Cells("SenUnit").Value = "D"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(47).Cells("SenID").Value = Val(stWmocode.ToString & "048")
            DGRD.Rows(47).Cells("SenOwner").Value = "ScreenBox"
            Dim cb47 As DataGridViewComboBoxCell = DGRD.Rows(47).Cells(5)
            cb47.Items.Add("Current Direction 4")
            cb47.Value = "Current Direction 4"
            DGRD.Rows(47).Cells("SenName").Value = "Current Direction 4"
            DGRD.Rows(47).Cells("SenType").Value = "Current Direction"
            DGRD.Rows(47).Cells("SenValue").Value = 0
            DGRD.Rows(47).Cells("SenUnit").Value = "D"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            ' Row 48 gets the suffix 049, so with station code 40754 its ID is 40754049. The rule
            ' that the suffix is the index plus one holds through the buoy section as well.
            DGRD.Rows(48).Cells("SenID").Value = Val(stWmocode.ToString & "049")
            DGRD.Rows(48).Cells("SenOwner").Value = "ScreenBox"
            Dim cb48 As DataGridViewComboBoxCell = DGRD.Rows(48).Cells(5)
            cb48.Items.Add("Current Direction 5")
            cb48.Value = "Current Direction 5"
            DGRD.Rows(48).Cells("SenName").Value = "Current Direction 5"
            DGRD.Rows(48).Cells("SenType").Value = "Current Direction"
            DGRD.Rows(48).Cells("SenValue").Value = 0
            DGRD.Rows(48).Cells("SenUnit").Value = "D"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(49).Cells("SenID").Value = Val(stWmocode.ToString & "050")
            DGRD.Rows(49).Cells("SenOwner").Value = "ScreenBox"
            Dim cb49 As DataGridViewComboBoxCell = DGRD.Rows(49).Cells(5)
            cb49.Items.Add("Current Direction 6")
            cb49.Value = "Current Direction 6"
            DGRD.Rows(49).Cells("SenName").Value = "Current Direction 6"
            DGRD.Rows(49).Cells("SenType").Value = "Current Direction"
            DGRD.Rows(49).Cells("SenValue").Value = 0
            DGRD.Rows(49).Cells("SenUnit").Value = "D"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(50).Cells("SenID").Value = Val(stWmocode.ToString & "051")
            DGRD.Rows(50).Cells("SenOwner").Value = "ScreenBox"
            Dim cb50 As DataGridViewComboBoxCell = DGRD.Rows(50).Cells(5)
            ' Current speed uses cm/s, unlike the m/s used for wind on row 0. Values from the two
            ' kinds of row cannot be compared without converting.
            cb50.Items.Add("Current Speed  1")
            cb50.Value = "Current Speed  1"
            DGRD.Rows(50).Cells("SenName").Value = "Current Speed 1"
            ' Current Speed shares no type with Wind Speed, so code that treats all speeds
            ' together has to name both types.
            DGRD.Rows(50).Cells("SenType").Value = "Current Speed"
            DGRD.Rows(50).Cells("SenValue").Value = 0
            DGRD.Rows(50).Cells("SenUnit").Value = "cm/s"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(51).Cells("SenID").Value = Val(stWmocode.ToString & "052")
            DGRD.Rows(51).Cells("SenOwner").Value = "ScreenBox"
            Dim cb51 As DataGridViewComboBoxCell = DGRD.Rows(51).Cells(5)
            cb51.Items.Add("Current Speed  2")
            cb51.Value = "Current Speed  2"
            DGRD.Rows(51).Cells("SenName").Value = "Current Speed 2"
            DGRD.Rows(51).Cells("SenType").Value = "Current Speed"
            DGRD.Rows(51).Cells("SenValue").Value = 0
            DGRD.Rows(51).Cells("SenUnit").Value = "cm/s"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(52).Cells("SenID").Value = Val(stWmocode.ToString & "053")
            DGRD.Rows(52).Cells("SenOwner").Value = "ScreenBox"
            Dim cb52 As DataGridViewComboBoxCell = DGRD.Rows(52).Cells(5)
            cb52.Items.Add("Current Speed  3")
            cb52.Value = "Current Speed  3"
            DGRD.Rows(52).Cells("SenName").Value = "Current Speed 3"
            DGRD.Rows(52).Cells("SenType").Value = "Current Speed"
            DGRD.Rows(52).Cells("SenValue").Value = 0
            DGRD.Rows(52).Cells("SenUnit").Value = "cm/s"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(53).Cells("SenID").Value = Val(stWmocode.ToString & "054")
            DGRD.Rows(53).Cells("SenOwner").Value = "ScreenBox"
            Dim cb53 As DataGridViewComboBoxCell = DGRD.Rows(53).Cells(5)
            cb53.Items.Add("Current Speed  4")
            cb53.Value = "Current Speed  4"
            DGRD.Rows(53).Cells("SenName").Value = "Current Speed 4"
            DGRD.Rows(53).Cells("SenType").Value = "Current Speed"
            DGRD.Rows(53).Cells("SenValue").Value = 0
            DGRD.Rows(53).Cells("SenUnit").Value = "cm/s"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(54).Cells("SenID").Value = Val(stWmocode.ToString & "055")
            DGRD.Rows(54).Cells("SenOwner").Value = "ScreenBox"
            Dim cb54 As DataGridViewComboBoxCell = DGRD.Rows(54).Cells(5)
            cb54.Items.Add("Current Speed  5")
            cb54.Value = "Current Speed  5"
            DGRD.Rows(54).Cells("SenName").Value = "Current Speed 5"
            DGRD.Rows(54).Cells("SenType").Value = "Current Speed"
            DGRD.Rows(54).Cells("SenValue").Value = 0
            DGRD.Rows(54).Cells("SenUnit").Value = "cm/s"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(55).Cells("SenID").Value = Val(stWmocode.ToString & "056")
            DGRD.Rows(55).Cells("SenOwner").Value = "ScreenBox"
            Dim cb55 As DataGridViewComboBoxCell = DGRD.Rows(55).Cells(5)
            cb55.Items.Add("Current Speed  6")
            cb55.Value = "Current Speed  6"
            DGRD.Rows(55).Cells("SenName").Value = "Current Speed 6"
            DGRD.Rows(55).Cells("SenType").Value = "Current Speed"
            DGRD.Rows(55).Cells("SenValue").Value = 0
            DGRD.Rows(55).Cells("SenUnit").Value = "cm/s"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(56).Cells("SenID").Value = Val(stWmocode.ToString & "057")
            DGRD.Rows(56).Cells("SenOwner").Value = "ScreenBox"
            Dim cb56 As DataGridViewComboBoxCell = DGRD.Rows(56).Cells(5)
            cb56.Items.Add("Salinity 1")
            cb56.Value = "Salinity 1"
            DGRD.Rows(56).Cells("SenName").Value = "Salinity 1"
            ' PSU appears on no other row, so a filter on this unit and a filter on the Salinity
            ' type return the same six rows.
            DGRD.Rows(56).Cells("SenType").Value = "Salinity"
            DGRD.Rows(56).Cells("SenValue").Value = 0
            DGRD.Rows(56).Cells("SenUnit").Value = "PSU"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(57).Cells("SenID").Value = Val(stWmocode.ToString & "058")
            DGRD.Rows(57).Cells("SenOwner").Value = "ScreenBox"
            Dim cb57 As DataGridViewComboBoxCell = DGRD.Rows(57).Cells(5)
            cb57.Items.Add("Salinity 2")
            cb57.Value = "Salinity 2"
            DGRD.Rows(57).Cells("SenName").Value = "Salinity 2"
            DGRD.Rows(57).Cells("SenType").Value = "Salinity"
            DGRD.Rows(57).Cells("SenValue").Value = 0
            DGRD.Rows(57).Cells("SenUnit").Value = "PSU"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(58).Cells("SenID").Value = Val(stWmocode.ToString & "059")
            DGRD.Rows(58).Cells("SenOwner").Value = "ScreenBox"
            Dim cb58 As DataGridViewComboBoxCell = DGRD.Rows(58).Cells(5)
            cb58.Items.Add("Salinity 3")
            cb58.Value = "Salinity 3"
            DGRD.Rows(58).Cells("SenName").Value = "Salinity 3"
            DGRD.Rows(58).Cells("SenType").Value = "Salinity"
            DGRD.Rows(58).Cells("SenValue").Value = 0
            DGRD.Rows(58).Cells("SenUnit").Value = "PSU"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(59).Cells("SenID").Value = Val(stWmocode.ToString & "060")
            DGRD.Rows(59).Cells("SenOwner").Value = "ScreenBox"
            Dim cb59 As DataGridViewComboBoxCell = DGRD.Rows(59).Cells(5)
            cb59.Items.Add("Salinity 4")
            cb59.Value = "Salinity 4"
            DGRD.Rows(59).Cells("SenName").Value = "Salinity 4"
            DGRD.Rows(59).Cells("SenType").Value = "Salinity"
            DGRD.Rows(59).Cells("SenValue").Value = 0
            DGRD.Rows(59).Cells("SenUnit").Value = "PSU"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(60).Cells("SenID").Value = Val(stWmocode.ToString & "061")
            DGRD.Rows(60).Cells("SenOwner").Value = "ScreenBox"
            Dim cb60 As DataGridViewComboBoxCell = DGRD.Rows(60).Cells(5)
            cb60.Items.Add("Salinity 5")
            cb60.Value = "Salinity 5"
            DGRD.Rows(60).Cells("SenName").Value = "Salinity 5"
            DGRD.Rows(60).Cells("SenType").Value = "Salinity"
            DGRD.Rows(60).Cells("SenValue").Value = 0
            DGRD.Rows(60).Cells("SenUnit").Value = "PSU"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(61).Cells("SenID").Value = Val(stWmocode.ToString & "062")
            DGRD.Rows(61).Cells("SenOwner").Value = "ScreenBox"
            Dim cb61 As DataGridViewComboBoxCell = DGRD.Rows(61).Cells(5)
            cb61.Items.Add("Salinity 6")
            cb61.Value = "Salinity 6"
            DGRD.Rows(61).Cells("SenName").Value = "Salinity 6"
            DGRD.Rows(61).Cells("SenType").Value = "Salinity"
            DGRD.Rows(61).Cells("SenValue").Value = 0
            DGRD.Rows(61).Cells("SenUnit").Value = "PSU"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(62).Cells("SenID").Value = Val(stWmocode.ToString & "063")
            DGRD.Rows(62).Cells("SenOwner").Value = "ScreenBox"
            Dim cb62 As DataGridViewComboBoxCell = DGRD.Rows(62).Cells(5)
            cb62.Items.Add("Sea Temperature 1")
            cb62.Value = "Sea Temperature 1"
            DGRD.Rows(62).Cells("SenName").Value = "Sea Temperature 1"
            ' Sea Temperature rows are in C like the land temperature rows but carry their own
            ' type, so they do not join the Temperature or Soil Temperature groups.
            DGRD.Rows(62).Cells("SenType").Value = "Sea Temperature"
            DGRD.Rows(62).Cells("SenValue").Value = 0
            DGRD.Rows(62).Cells("SenUnit").Value = "C"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(63).Cells("SenID").Value = Val(stWmocode.ToString & "064")
            DGRD.Rows(63).Cells("SenOwner").Value = "ScreenBox"
            Dim cb63 As DataGridViewComboBoxCell = DGRD.Rows(63).Cells(5)
            cb63.Items.Add("Sea Temperature 2")
            cb63.Value = "Sea Temperature 2"
            DGRD.Rows(63).Cells("SenName").Value = "Sea Temperature 2"
            DGRD.Rows(63).Cells("SenType").Value = "Sea Temperature"
            DGRD.Rows(63).Cells("SenValue").Value = 0
            DGRD.Rows(63).Cells("SenUnit").Value = "C"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(64).Cells("SenID").Value = Val(stWmocode.ToString & "065")
            DGRD.Rows(64).Cells("SenOwner").Value = "ScreenBox"
            Dim cb64 As DataGridViewComboBoxCell = DGRD.Rows(64).Cells(5)
            cb64.Items.Add("Sea Temperature 3")
            cb64.Value = "Sea Temperature 3"
            DGRD.Rows(64).Cells("SenName").Value = "Sea Temperature 3"
            DGRD.Rows(64).Cells("SenType").Value = "Sea Temperature"
            DGRD.Rows(64).Cells("SenValue").Value = 0
            DGRD.Rows(64).Cells("SenUnit").Value = "C"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(65).Cells("SenID").Value = Val(stWmocode.ToString & "066")
            DGRD.Rows(65).Cells("SenOwner").Value = "ScreenBox"
            Dim cb65 As DataGridViewComboBoxCell = DGRD.Rows(65).Cells(5)
            cb65.Items.Add("Sea Temperature 4")
            cb65.Value = "Sea Temperature 4"
            DGRD.Rows(65).Cells("SenName").Value = "Sea Temperature 4"
            DGRD.Rows(65).Cells("SenType").Value = "Sea Temperature"
            DGRD.Rows(65).Cells("SenValue").Value = 0
            DGRD.Rows(65).Cells("SenUnit").Value = "C"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(66).Cells("SenID").Value = Val(stWmocode.ToString & "067")
            DGRD.Rows(66).Cells("SenOwner").Value = "ScreenBox"
            Dim cb66 As DataGridViewComboBoxCell = DGRD.Rows(66).Cells(5)
            cb66.Items.Add("Sea Temperature 5")
            cb66.Value = "Sea Temperature 5"
            DGRD.Rows(66).Cells("SenName").Value = "Sea Temperature 5"
            DGRD.Rows(66).Cells("SenType").Value = "Sea Temperature"
            DGRD.Rows(66).Cells("SenValue").Value = 0
            DGRD.Rows(66).Cells("SenUnit").Value = "C"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            ' Sea Temperature 6 at index 67 closes the last of the six-member groups. The wave
            ' groups after it have only two members each.
            DGRD.Rows.Add()
            DGRD.Rows(67).Cells("SenID").Value = Val(stWmocode.ToString & "068")
            DGRD.Rows(67).Cells("SenOwner").Value = "ScreenBox"
            Dim cb67 As DataGridViewComboBoxCell = DGRD.Rows(67).Cells(5)
            cb67.Items.Add("Sea Temperature 6")
            cb67.Value = "Sea Temperature 6"
            DGRD.Rows(67).Cells("SenName").Value = "Sea Temperature 6"
            DGRD.Rows(67).Cells("SenType").Value = "Sea Temperature"
            DGRD.Rows(67).Cells("SenValue").Value = 0
            DGRD.Rows(67).Cells("SenUnit").Value = "C"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(68).Cells("SenID").Value = Val(stWmocode.ToString & "069")
            DGRD.Rows(68).Cells("SenOwner").Value = "ScreenBox"
            Dim cb68 As DataGridViewComboBoxCell = DGRD.Rows(68).Cells(5)
            cb68.Items.Add("wave period 1")
            cb68.Value = "wave period 1"
            DGRD.Rows(68).Cells("SenName").Value = "wave period 1"
            ' Here, as in every numbered buoy group, SenType is the name without its trailing
            ' space and digit, so stripping that from SenName gives the type.
            DGRD.Rows(68).Cells("SenType").Value = "wave period"
            DGRD.Rows(68).Cells("SenValue").Value = 0
            ' Wave period is the only quantity given in seconds, written here as "S".
            DGRD.Rows(68).Cells("SenUnit").Value = "S"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(69).Cells("SenID").Value = Val(stWmocode.ToString & "070")
            DGRD.Rows(69).Cells("SenOwner").Value = "ScreenBox"
            Dim cb69 As DataGridViewComboBoxCell = DGRD.Rows(69).Cells(5)
            cb69.Items.Add("wave period 2")
            cb69.Value = "wave period 2"
            DGRD.Rows(69).Cells("SenName").Value = "wave period 2"
            DGRD.Rows(69).Cells("SenType").Value = "wave period"
            DGRD.Rows(69).Cells("SenValue").Value = 0
            DGRD.Rows(69).Cells("SenUnit").Value = "S"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(70).Cells("SenID").Value = Val(stWmocode.ToString & "071")
            DGRD.Rows(70).Cells("SenOwner").Value = "ScreenBox"
            Dim cb70 As DataGridViewComboBoxCell = DGRD.Rows(70).Cells(5)
            cb70.Items.Add("wave Height 1")
            cb70.Value = "wave Height 1"
            DGRD.Rows(70).Cells("SenName").Value = "wave Height 1"
            ' Wave height uses m, as does HEIGHT_OF_850_m on row 29, so this unit spans a Virtual
            ' row and the wave group.
            DGRD.Rows(70).Cells("SenType").Value = "wave Height"
            DGRD.Rows(70).Cells("SenValue").Value = 0
            DGRD.Rows(70).Cells("SenUnit").Value = "m"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(71).Cells("SenID").Value = Val(stWmocode.ToString & "072")
            DGRD.Rows(71).Cells("SenOwner").Value = "ScreenBox"
            Dim cb71 As DataGridViewComboBoxCell = DGRD.Rows(71).Cells(5)
            cb71.Items.Add("wave Height 2")
            cb71.Value = "wave Height 2"
            DGRD.Rows(71).Cells("SenName").Value = "wave Height 2"
            DGRD.Rows(71).Cells("SenType").Value = "wave Height"
            DGRD.Rows(71).Cells("SenValue").Value = 0
            DGRD.Rows(71).Cells("SenUnit").Value = "m"
        End If
        If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "Buoy" Then
            DGRD.Rows.Add()
            DGRD.Rows(72).Cells("SenID").Value = Val(stWmocode.ToString & "073")
            DGRD.Rows(72).Cells("SenOwner").Value = "ScreenBox"
            Dim cb72 As DataGridViewComboBoxCell = DGRD.Rows(72).Cells(5)
            ' This is the last row, index 72 with suffix 073. Its type is "Sea Surface
            ' Temperature", not "Sea Temperature", so a filter on the shared sea temperature type
            ' will not include it.
            cb72.Items.Add("Sea Surface Temperature")
            cb72.Value = "Sea Surface Temperature"
            DGRD.Rows(72).Cells("SenName").Value = "Sea Surface Temperature"
            ' Sea Surface Temperature is a single row with no number, the only buoy row whose name
            ' carries no digit.
            DGRD.Rows(72).Cells("SenType").Value = "Sea Surface Temperature"
            DGRD.Rows(72).Cells("SenValue").Value = 0
            DGRD.Rows(72).Cells("SenUnit").Value = "C"
        End If
    End Sub

End Class
