' Manages the warranty combo box on the delivery form: it calls BackColorSk with 0 on focus and 1
' on leaving, recomputes the balance on Enter, and reloads choices on F1.
Option Strict Off
Option Explicit On
Partial Public Class FrmJobCardDelivery
    Inherits System.Windows.Forms.Form

    Private Sub ChkWarranty_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkWarranty.CheckedChanged
    End Sub

    Private Sub CboWarranty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboWarranty.Enter
        BackColorSk(sender, 0)
    End Sub
    Private Sub CboWarranty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboWarranty.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Balance is the final amount minus advance and discount; Val reads non-numeric text
            ' as 0. For example, final 1000, advance 300 and discount 50 give "650.00".
            TxtBalance.Text = Format((Val(TxtFinalAmt.Text) - Val(Val(TxtAdvance.Text) + Val(TxtDiscount.Text))), "0.00")
            TxtBalance.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Lists distinct warranty details from JobWorks rows not flagged 'Y' in de.
            CboWarranty = FillComboBoxNormal(CboWarranty, "Select distinct WarrantyDetails Name from JobWorks where isnull(de,'')<>'Y' Order by Name", TranCon, "")
        End If
    End Sub
    Private Sub CboWarranty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboWarranty.Leave
        BackColorSk(sender, 1)
    End Sub
End Class
