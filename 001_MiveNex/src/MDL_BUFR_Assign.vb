' Provides three extension overloads, one for each report class (METAR, SYNOP, buoy), so callers
' can set a descriptor and leave out the value, index or append flag. Each overload passes its
' four arguments unchanged to the report object's own SetParameter. When omitted, value is
' Nothing, index is 1 and append is True.
Imports System.Runtime.CompilerServices

''' <summary>
''' The BUFR assignments (MDL_Assign) register descriptors without a value, e.g.
''' bufr.SetParameter(P) or bufr.SetParameter(P, , 1): the encoder takes Nothing as "missing".
''' </summary>
Module MDL_BUFR_Assign
    <Extension()> _
    Public Sub SetParameter(ByVal bufr As MDL_BUFR_CODES.CLS_METAR_BUFR, ByVal parameter As MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters, Optional ByVal value As Object = Nothing, Optional ByVal index As Integer = 1, Optional ByVal append As Boolean = True)
        bufr.SetParameter(parameter, value, index, append)
    End Sub

    ''' <summary>
    ''' Each overload takes only its own class's Parameters enum, so a parameter from one report
    ''' type cannot be set on another.
    ''' </summary>
    <Extension()> _
    Public Sub SetParameter(ByVal bufr As MDL_BUFR_CODES.CLS_SYNOP_BUFR, ByVal parameter As MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters, Optional ByVal value As Object = Nothing, Optional ByVal index As Integer = 1, Optional ByVal append As Boolean = True)
        bufr.SetParameter(parameter, value, index, append)
    End Sub

    <Extension()> _
    Public Sub SetParameter(ByVal bufr As MDL_BUFR_CODES.CLS_BUOY_BUFR, ByVal parameter As MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters, Optional ByVal value As Object = Nothing, Optional ByVal index As Integer = 1, Optional ByVal append As Boolean = True)
        bufr.SetParameter(parameter, value, index, append)
    End Sub
End Module
