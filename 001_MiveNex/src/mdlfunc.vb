' Builds the list of cloud layers to report from the synop form's controls and answers per-layer
' questions about it. _get_cloud_layers reads three low layers, one middle and one high, and drops
' those without a positive amount and height. It then sorts by base height, merges equal-height
' low non-CB neighbours and thins the rest by rank and amount. Every accessor rebuilds the list
' from the form on each call and takes a 1-based index into it, so results follow the controls'
' current contents. ContainsAnyCode is a separate substring helper.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Math
Imports VB = Microsoft.VisualBasic
Module MDLfunc

    ''' <summary>
    ''' One layer as read from the form. Amount keeps the entered text, AmountValue its number and
    ''' TypeValue the combo's SelectedIndex (-1 when nothing is chosen). Class is 1 for the three
    ''' low controls, 2 for the middle and 3 for the high one.
    ''' </summary>
    Public Class CLS_Cloud_Layer
        Public Amount As String
        Public AmountValue As Integer
        Public Height As Integer
        Public Type As String
        Public TypeValue As Integer
        Public [Class] As Integer
    End Class




    Function _get_cloud_layers() As List(Of CLS_Cloud_Layer)
        Try
            Dim cl As List(Of CLS_Cloud_Layer)
            Dim cloud_layers As CLS_Cloud_Layer() = New CLS_Cloud_Layer(4) {}
            cloud_layers(0) = New CLS_Cloud_Layer
            cloud_layers(0).Amount = frmSynopptr.combo_CL1.Text.ToUpper.Trim
            ' Val reads the leading number, with "TR" counted as 1: "TR" gives 1, "3" gives 3, and
            ' "/" or an empty box gives 0, which the filter below then drops.
            cloud_layers(0).AmountValue = Val(cloud_layers(0).Amount.Replace("TR", "1"))
            cloud_layers(0).Height = Val(frmSynopptr.txtCLh1.Text)
            cloud_layers(0).Class = 1
            cloud_layers(0).Type = frmSynopptr.comboCL1.Text.ToUpper.Trim
            cloud_layers(0).TypeValue = frmSynopptr.comboCL1.SelectedIndex

            cloud_layers(1) = New CLS_Cloud_Layer
            cloud_layers(1).Amount = frmSynopptr.combo_CL2.Text.ToUpper.Trim
            cloud_layers(1).AmountValue = Val(cloud_layers(1).Amount.Replace("TR", "1"))
            cloud_layers(1).Height = Val(frmSynopptr.txtCLh2.Text)
            cloud_layers(1).Class = 1
            cloud_layers(1).Type = frmSynopptr.comboCL2.Text.ToUpper.Trim
            cloud_layers(1).TypeValue = frmSynopptr.comboCL2.SelectedIndex

            cloud_layers(2) = New CLS_Cloud_Layer
            cloud_layers(2).Amount = frmSynopptr.combo_CL3.Text.ToUpper.Trim
            cloud_layers(2).AmountValue = Val(cloud_layers(2).Amount.Replace("TR", "1"))
            cloud_layers(2).Height = Val(frmSynopptr.txtCLh3.Text)
            cloud_layers(2).Class = 1
            cloud_layers(2).Type = frmSynopptr.comboCL3.Text.ToUpper.Trim
            cloud_layers(2).TypeValue = frmSynopptr.comboCL3.SelectedIndex

            cloud_layers(3) = New CLS_Cloud_Layer
            cloud_layers(3).Amount = frmSynopptr.combo_CM.Text.ToUpper.Trim
            cloud_layers(3).AmountValue = Val(cloud_layers(3).Amount.Replace("TR", "1"))
            cloud_layers(3).Height = Val(frmSynopptr.txtCMh.Text)
            cloud_layers(3).Class = 2
            cloud_layers(3).Type = frmSynopptr.comboCM.Text.ToUpper.Trim
            cloud_layers(3).TypeValue = frmSynopptr.comboCM.SelectedIndex


            cloud_layers(4) = New CLS_Cloud_Layer
            cloud_layers(4).Amount = frmSynopptr.combo_CH.Text.ToUpper.Trim
            cloud_layers(4).AmountValue = Val(cloud_layers(4).Amount.Replace("TR", "1"))
            cloud_layers(4).Height = Val(frmSynopptr.txtCHh.Text)
            cloud_layers(4).Class = 3
            cloud_layers(4).Type = frmSynopptr.comboCH.Text.ToUpper.Trim
            cloud_layers(4).TypeValue = frmSynopptr.comboCH.SelectedIndex

            ' Only layers with both amount and height above zero go on, so a slot left blank on
            ' the form disappears here.
            cl = (From c In cloud_layers Where c.AmountValue > 0 And c.Height > 0).ToList
            Dim cloud_layers_count As Long = cl.Count

            Try
                ' Sorts ascending by base height. List.Sort is not stable, so the relative order
                ' of layers with equal heights is not fixed.
                cl.Sort(Function(a As CLS_Cloud_Layer, b As CLS_Cloud_Layer) a.Height.CompareTo(b.Height))

            Catch ex1 As NullReferenceException
            Catch ex As Exception
            End Try
            ' Walks downward, merging an adjacent pair of low, non-CB layers at the same height
            ' into one: the amounts add and the type with the higher SelectedIndex wins. The
            ' merged layer sits at x-1, so the next step can merge it again. For example, three
            ' low layers at 600 with amounts 2, 3 and 1 end as one layer with amount 6.
            For x = cl.Count - 1 To 1 Step -1
                If cl(x).Class = 1 AndAlso cl(x - 1).Class = 1 AndAlso cl(x).Height = cl(x - 1).Height AndAlso Not cl(x).Type.Contains("CB") AndAlso Not cl(x - 1).Type.Contains("CB") Then
                    Dim cl1 As CLS_Cloud_Layer = cl(x)
                    Dim cl2 As CLS_Cloud_Layer = cl(x - 1)
                    cl1.Amount = cl1.AmountValue + cl2.AmountValue
                    cl1.AmountValue = cl1.Amount
                    cl1.Type = IIf(cl1.TypeValue >= cl2.TypeValue, cl1.Type, cl2.Type)
                    cl1.TypeValue = Math.Max(cl1.TypeValue, cl2.TypeValue)
                    cl.RemoveAt(x)
                    cl.RemoveAt(x - 1)
                    cl.Insert(x - 1, cl1)
                End If
            Next x
            ' Keeps a layer at rank li only if its amount reaches 2*li+1 (1, 3, then 5); a low CB
            ' with no CB kept before it stays whatever its amount, and ranks above 2 are dropped.
            ' A removal leaves cc unchanged, so the next layer is tried at the same rank. Example
            ' with no CB and amounts 1, 2, 5 by height: 1 is kept at rank 0, 2 fails the rank-1
            ' threshold of 3, and 5 then passes at rank 1. A kept CB lowers later ranks by one, so
            ' up to four layers can survive.
            Dim cc = 0
            While cc < cl.Count
                Dim li As Integer
                ' li is the layer's rank, reduced by one when any of the first cc kept layers is
                ' CB.
                li = cc - IIf(cc > 0 AndAlso cl.Take(cc).Any(Function(c) c.Type.Contains("CB")), 1, 0)
                If li <= 2 Then
                    If (cl(cc).AmountValue < (((li * 2) + 1)) AndAlso (cl(cc).Class > 1 OrElse li <> cc OrElse Not cl(cc).Type.Contains("CB"))) Then
                        cl.RemoveAt(cc)
                    Else
                        cc += 1
                    End If
                Else
                    cl.RemoveAt(cc)
                End If
            End While
            ' If anything above throws, the catch leaves the result as Nothing, for example when
            ' frmSynopptr has not been set.
            _get_cloud_layers = cl
        Catch ex As Exception
        End Try


    End Function

    ''' <summary>
    ''' Rebuilds the whole list from the form just to count it.
    ''' </summary>
    Function _get_clouds_layers_count()
        Return _get_cloud_layers.Count
    End Function
    ''' <summary>
    ''' CB gives 4, "/" gives 5, CM 8 and CH 9. Other low layers give index minus the CB count among
    ''' the kept layers before it. For example, index 2 with layer 1 a CB gives 1.
    ''' </summary>
    Function _get_clouds_vertical_significance(ByVal index As Integer)
        ' index is 1-based, and a value outside 1 to the layer count makes the list access throw.
        Dim cl As List(Of CLS_Cloud_Layer) = _get_cloud_layers()
        Select Case cl(index - 1).Class
            Case 1
                If cl(index - 1).Type.Contains("CB") Then
                    Return 4
                ElseIf cl(index - 1).Type.Contains("/") Then
                    Return 5
                Else
                    Return index - cl.Take(index - 1).Count(Function(c As CLS_Cloud_Layer) c.Type.Contains("CB"))
                End If
            Case 2
                Return 8
            Case 3
                Return 9
            Case Else
                Return Nothing
        End Select
    End Function
    ''' <summary>
    ''' Maps the layer's type text to a code within its class. For example, CB9 in a low layer gives
    ''' 9, and / in the high one gives 60. Type text not listed for the class falls through and
    ''' returns Nothing.
    ''' </summary>
    Function _get_clouds_type(ByVal index As Integer)
        Dim cl As List(Of CLS_Cloud_Layer) = _get_cloud_layers()
        Select Case cl(index - 1).Class
            Case 1
                If cl(index - 1).Type = "CU1" Or cl(index - 1).Type = "CU2" Then
                    Return 8
                ElseIf cl(index - 1).Type = "CB3" Or cl(index - 1).Type = "CB9" Then
                    Return 9
                ElseIf cl(index - 1).Type = "SC4" Or cl(index - 1).Type = "SC5" Or cl(index - 1).Type = "CU,SC8" Then
                    Return 6
                ElseIf cl(index - 1).Type = "ST6" Or cl(index - 1).Type = "FS,FC7" Then
                    Return 7
                ElseIf cl(index - 1).Type = "/" Then
                    Return 62
                End If
            Case 2
                If cl(index - 1).Type = "AC3" Or cl(index - 1).Type = "AC9" Then
                    Return 3
                ElseIf cl(index - 1).Type = "AS1" Or cl(index - 1).Type = "AS2" Then
                    Return 4
                ElseIf cl(index - 1).Type = "NS2" Then
                    Return 5
                ElseIf cl(index - 1).Type = "/" Then
                    Return 61
                End If
            Case 3
                If cl(index - 1).Type = "CI1" Or cl(index - 1).Type = "CI2" Or cl(index - 1).Type = "CI3" Or cl(index - 1).Type = "CI4" Then
                    Return 0
                ElseIf cl(index - 1).Type = "CC9" Then
                    Return 1
                ElseIf cl(index - 1).Type = "CS5" Or cl(index - 1).Type = "CS6" Or cl(index - 1).Type = "CS7" Or cl(index - 1).Type = "CS8" Then
                    Return 2
                ElseIf cl(index - 1).Type = "/" Then
                    Return 60
                End If
            Case Else
                Return Nothing
        End Select
    End Function
    ''' <summary>
    ''' Returns the parsed amount, so a trace entry comes back as 1.
    ''' </summary>
    Function _get_clouds_amount(ByVal index As Integer)
        Dim cl As List(Of CLS_Cloud_Layer) = _get_cloud_layers()
        If cl(index - 1).Amount = "/" Then
            Return Nothing
        End If

        Return cl(index - 1).AmountValue
    End Function
    Function _get_clouds_height(ByVal index As Integer)
        Dim cl As List(Of CLS_Cloud_Layer) = _get_cloud_layers()
        If Not (cl(index - 1).Height > 0) Then
            Return Nothing
        End If
        Return cl(index - 1).Height
    End Function

    ''' <summary>
    ''' Gives the lowest base height among the kept layers, or Nothing when none remain.
    ''' </summary>
    Function _get_clouds_Min_baseHeight()
        Dim cl As List(Of CLS_Cloud_Layer) = _get_cloud_layers()
        If cl.Count > 0 Then
            Return cl.Min(Function(a As CLS_Cloud_Layer) a.Height)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' True when the text holds any of the codes; the main windows' METAR phenomena chains use it.
    ''' </summary>
    Function ContainsAnyCode(ByVal strText As String, ByVal ParamArray aryCodes() As String) As Boolean
        ' String.Contains compares ordinally and case-sensitively, unaffected by Option Compare
        ' Text. Passing no codes gives False, and an empty code matches any text.
        For Each strCode As String In aryCodes
            If strText.Contains(strCode) Then Return True
        Next
        Return False
    End Function
End Module
