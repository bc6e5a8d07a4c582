''' <summary>
''' A three-way margin calculator: each text box parses into its field on every change, and Enter
''' moves focus from cost to sell to margin and then to the button. The button fills in whichever
''' single box is empty from the other two, bolds that box's label and relabels itself Clear. When
''' all three boxes are full, the button empties the boxes, zeroes the fields and removes the bold.
''' Any other mix only resets the button and the labels.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' These hold the last value that parsed successfully from each box, and only the clear branch
    ''' sets them back to 0.
    ''' </summary>
    Dim cost As Double = 0
    Dim sell As Double = 0
    Dim marg As Double = 0

    Private Sub TextBox_Cost_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Cost.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox_Sell.Focus()
        End If
    End Sub

    Private Sub TextBox_Cost_LostFocus(sender As System.Object, e As System.EventArgs) Handles TextBox_Cost.LostFocus
        ' The text is reformatted only when the value is positive, so "12.5" becomes "12.50".
        ' Assigning Text raises TextChanged, which parses the same value again.
        If cost > 0 Then
            TextBox_Cost.Text = Format(cost, "0.00")
        End If
    End Sub

    Private Sub TextBox_Cost_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_Cost.TextChanged
        Try
            ' A failed conversion, such as an emptied box or stray letters, is swallowed, so the
            ' field keeps its previous value.
            cost = CDec(TextBox_Cost.Text)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub TextBox_Sell_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Sell.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox_Margin.Focus()
        End If
    End Sub

    Private Sub TextBox_Sell_LostFocus(sender As System.Object, e As System.EventArgs) Handles TextBox_Sell.LostFocus
        If sell > 0 Then
            TextBox_Sell.Text = Format(sell, "0.00")
        End If
    End Sub

    Private Sub TextBox_Sell_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_Sell.TextChanged
        Try
            sell = CDec(TextBox_Sell.Text)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub TextBox_Margin_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Margin.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1.Focus()
        End If
    End Sub

    Private Sub TextBox_Margin_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_Margin.TextChanged
        Try
            marg = CDec(TextBox_Margin.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' An empty box equals Nothing here. The one empty box decides which value is worked out;
        ' a sell of 0 or a margin of 100 would divide by zero, so nothing is worked out then.
        If TextBox_Cost.Text <> Nothing And TextBox_Sell.Text <> Nothing And TextBox_Margin.Text = Nothing And sell <> 0 Then
            ' With cost 60 and sell 80, (20/80)*100 gives 25, shown as "25" with no decimals.
            TextBox_Margin.Text = Format(((sell - cost) / sell) * 100, "0")
            Label_Margin.Font = New Font(Label_Margin.Font, FontStyle.Bold)
            Button1.Text = "Clear"
        ElseIf TextBox_Cost.Text <> Nothing And TextBox_Margin.Text <> Nothing And TextBox_Sell.Text = Nothing And marg <> 100 Then
            ' With cost 60 and margin 25, 60/0.75 gives 80, shown as "80.00".
            TextBox_Sell.Text = Format(cost / ((100 - marg) / 100), "0.00")
            Label_Sell.Font = New Font(Label_Sell.Font, FontStyle.Bold)
            Button1.Text = "Clear"
        ElseIf TextBox_Sell.Text <> Nothing And TextBox_Margin.Text <> Nothing And TextBox_Cost.Text = Nothing Then
            ' With sell 80 and margin 25, 80 - 20 gives 60. This formula divides only by the
            ' constant 100, so it needs no guard.
            TextBox_Cost.Text = Format(sell - ((marg * sell) / 100), "0.00")
            Label_Cost.Font = New Font(Label_Cost.Font, FontStyle.Bold)
            Button1.Text = "Clear"
        ElseIf TextBox_Sell.Text <> Nothing And TextBox_Margin.Text <> Nothing And TextBox_Cost.Text <> Nothing Then
            ' Emptying a box fires TextChanged, and the failed conversion there leaves the old
            ' value in place. The fields are therefore zeroed explicitly below.
            TextBox_Cost.Text = Nothing
            TextBox_Margin.Text = Nothing
            TextBox_Sell.Text = Nothing
            cost = 0
            sell = 0
            marg = 0
            Label_Margin.Font = New Font(Label_Margin.Font, FontStyle.Regular)
            Label_Sell.Font = New Font(Label_Sell.Font, FontStyle.Regular)
            Label_Cost.Font = New Font(Label_Cost.Font, FontStyle.Regular)
            Button1.Text = "Calculate"
            TextBox_Cost.Focus()
        Else
            Button1.Text = "Calculate"
            TextBox_Cost.Focus()
            Label_Margin.Font = New Font(Label_Margin.Font, FontStyle.Regular)
            Label_Sell.Font = New Font(Label_Sell.Font, FontStyle.Regular)
            Label_Cost.Font = New Font(Label_Cost.Font, FontStyle.Regular)
        End If

    End Sub
End Class
