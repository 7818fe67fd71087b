' Holds the settings for one data-entry field and has no logic beyond storing them: the kind of
' input, length limits, captions and colours. Each of the three constructors sets Input_Type to
' Text, Numeric or Table and fills only the fields for that kind. Every other field keeps its
' default value (0, Nothing or an empty Color). No constructor sets the colours, so they stay at
' the default until SetColors is called.
Imports System.Windows.Forms.Control
Imports System.Drawing
Imports System.Windows.Forms

Module MDL_Input

    Public Class CLS_Input

        ''' <summary>
        ''' Only the constructors below assign this field, and they choose Text, Numeric or Table;
        ''' none of them selects Only_Components.
        ''' </summary>
        Public Input_Type As Input_Types

        Public Captions As List(Of String)
        Public Description As String
        Public Min_Length As Integer
        Public Max_Length As Integer
        Public Text_Format As String
        Public Spans As List(Of PointF)
        Public Max_Real_Digits As Integer
        Public Min_Real_Digits As Integer
        Public Max_Decimal_Digits As Integer
        Public Min_Decimal_Digits As Integer
        Public Columns As Dictionary(Of Object, String)
        Public Rows As List(Of Dictionary(Of Object, String))
        Public Value_Column_Index As Integer
        Public Display_Format As String
        Public Enabled_Backcolor As Drawing.Color
        Public Forecolor As Drawing.Color
        Public Disabled_Backcolor As Drawing.Color
        Public Focus_Backcolor As Drawing.Color
        Public Warning_Forecolor As Drawing.Color
        Public Error_Forecolor As Drawing.Color
        Public Changed_Bordercolor As Drawing.Color
        Public Autochanged_Bordercolor As Drawing.Color
        ''' <summary>
        ''' Created empty with each instance and never filled here, so it is an empty list rather
        ''' than Nothing even when unused.
        ''' </summary>
        Public Components As New List(Of Control)

        Public Enum Input_Types
            Text = 1
            Numeric = 2
            Table = 3
            Only_Components = 4
        End Enum


        ''' <summary>
        ''' The focus_color argument is stored in Focus_Backcolor. All eight colours are overwritten
        ''' together, so a caller that wants to change one colour must pass all the others again.
        ''' </summary>
        Public Sub SetColors(enabled_backcolor As Drawing.Color, forecolor As Drawing.Color,
                        disabled_backcolor As Drawing.Color, focus_color As Drawing.Color, warning_forecolor As Drawing.Color,
                        error_forecolor As Drawing.Color, changed_bordercolor As Drawing.Color, autochanged_bordercolor As Drawing.Color)

            Me.Enabled_Backcolor = enabled_backcolor
            Me.Forecolor = forecolor
            Me.Disabled_Backcolor = disabled_backcolor
            Me.Focus_Backcolor = focus_color
            Me.Warning_Forecolor = warning_forecolor
            Me.Error_Forecolor = error_forecolor
            Me.Changed_Bordercolor = changed_bordercolor
            Me.Autochanged_Bordercolor = autochanged_bordercolor

        End Sub


        ''' <summary>
        ''' A caller may give no captions: the ParamArray then arrives as an empty array, and
        ''' Captions becomes an empty list.
        ''' </summary>
        Public Sub New(description As String, min_length As Integer, max_length As Integer,
                       text_format As String, ParamArray captions As String())

            Me.Input_Type = Input_Types.Text

            Me.Description = description
            Me.Min_Length = min_length
            Me.Max_Length = max_length
            Me.Text_Format = text_format

            Me.Captions = captions.ToList

        End Sub

        ''' <summary>
        ''' ToList is called on spans, so it must not be Nothing. The digit bounds are stored
        ''' exactly as given, and no check is made that a minimum is not above its maximum.
        ''' </summary>
        Public Sub New(description As String, min_length As Integer, max_length As Integer,
                       min_real_digits As Integer, max_real_digits As Integer, min_decimal_digits As Integer,
                       max_decimal_digits As Integer, spans As PointF(), ParamArray captions As String())

            Me.Input_Type = Input_Types.Numeric

            Me.Description = description
            Me.Min_Length = min_length
            Me.Max_Length = max_length

            Me.Min_Real_Digits = min_real_digits
            Me.Max_Real_Digits = max_real_digits

            Me.Min_Decimal_Digits = min_decimal_digits
            Me.Max_Decimal_Digits = max_decimal_digits

            Me.Spans = spans.ToList

            Me.Captions = captions.ToList

        End Sub

        ''' <summary>
        ''' Columns and Rows keep references to the caller's own collections, so later changes the
        ''' caller makes to them show through in this instance.
        ''' </summary>
        Public Sub New(description As String, min_length As Integer, max_length As Integer,
                       columns As Dictionary(Of Object, String),
                       rows As List(Of Dictionary(Of Object, String)),
                       value_column_index As Integer, display_format As String, ParamArray captions As String())

            Me.Input_Type = Input_Types.Table

            Me.Description = description
            Me.Min_Length = min_length
            Me.Max_Length = max_length

            Me.Columns = columns
            Me.Rows = rows
            Me.Value_Column_Index = value_column_index
            Me.Display_Format = display_format

            Me.Captions = captions.ToList

        End Sub

    End Class

End Module
