''' <summary>
''' Describes one input field's rules and look: its kind (text, numeric or table), length limits,
''' captions, description, the settings for its kind, its colors and attached controls. Each
''' constructor fixes the kind and fills only its own group of fields, leaving the others at their
''' defaults. Colors are applied separately through SetColors, and Components starts empty for
''' callers to fill.
''' </summary>
Module MDL_Input

    Public Class CLS_Input
        ''' <summary>
        ''' No constructor here selects Only_Components.
        ''' </summary>
        Enum Input_Types
            Text = 1
            Numeric = 2
            Table = 3
            Only_Components = 4
        End Enum

        Public Input_Type As Input_Types

        'Text
        Public Captions As List(Of String)
        Public Description As String
        Public Min_Length As Integer
        Public Max_Length As Integer
        Public Text_Format As String 'Digits - English - Persian - Caption - Comcode - Ean - None


        'Numeric
        Public Spans As List(Of PointF) 'Min-Max
        ''' <summary>
        ''' The numeric constructor fills these digit limits.
        ''' </summary>
        Public Max_Real_Digits As Integer
        Public Min_Real_Digits As Integer
        Public Max_Decimal_Digits As Integer
        Public Min_Decimal_Digits As Integer

        'Table
        Public Columns As Dictionary(Of Object, String) 'Value - Caption
        Public Rows As List(Of Dictionary(Of Object, String)) 'Column(Of column_value) - Rows - Column(Of column_value) - Rows 
        Public Value_Column_Index As Integer
        Public Display_Format As String

        'Colors
        Public Enabled_Backcolor As Color
        Public Forecolor As Color
        Public Disabled_Backcolor As Color
        Public Focus_Backcolor As Color

        Public Warning_Forecolor As Color
        Public Error_Forecolor As Color
        Public Changed_Bordercolor As Color
        Public Autochanged_Bordercolor As Color

        ''' <summary>
        ''' Created together with the object, unlike the list and dictionary fields, which stay
        ''' Nothing unless a constructor sets them.
        ''' </summary>
        Public Components As New List(Of Control)
        Public Sub SetColors(ByVal enabled_backcolor As Color, ByVal forecolor As Color,
                             ByVal disabled_backcolor As Color, ByVal focus_color As Color,
                             ByVal warning_forecolor As Color, ByVal error_forecolor As Color,
                             ByVal changed_bordercolor As Color, ByVal autochanged_bordercolor As Color)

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
        ''' With no captions passed, ParamArray yields an empty array, so Captions becomes an empty
        ''' list rather than Nothing.
        ''' </summary>
        Public Sub New(ByVal description As String, ByVal min_length As Integer, ByVal max_length As Integer,
                       ByVal text_format As String, ByVal ParamArray captions As String())

            Me.Input_Type = Input_Types.Text
            Me.Description = description
            Me.Min_Length = min_length
            Me.Max_Length = max_length
            Me.Text_Format = text_format
            Me.Captions = captions.ToList
        End Sub

        ''' <summary>
        ''' Spans and captions are copied into new lists, so later changes to the passed arrays do
        ''' not reach them.
        ''' </summary>
        Public Sub New(ByVal description As String, ByVal min_length As Integer, ByVal max_length As Integer,
                       ByVal min_real_digits As Integer, ByVal max_real_digits As Integer,
                       ByVal min_decimal_digits As Integer, ByVal max_decimal_digits As Integer,
                       ByVal spans As PointF(), ByVal ParamArray captions As String())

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
        ''' Unlike the array arguments, columns and rows are stored as the same objects, so the
        ''' caller's later edits show through.
        ''' </summary>
        Public Sub New(ByVal description As String, ByVal min_length As Integer, ByVal max_length As Integer,
                       ByVal columns As Dictionary(Of Object, String), ByVal rows As List(Of Dictionary(Of Object, String)),
                       ByVal value_column_index As Integer, ByVal display_format As String, ByVal ParamArray captions As String())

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
