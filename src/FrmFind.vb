''' <summary>
''' Find prompt whose combo box passes its text to conset.FindResult on Enter, or an empty string on
''' Escape, then closes; while it is open, a timer ends the program once MainForm's from-date passes
''' its to-date.
''' </summary>
Public Class FrmFind

    Private Sub CboFind_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboFind.Enter
        ' F4 drops down the combo box list as soon as it gets focus.
        SendKeys.Send("{f4}")
    End Sub

    Public Sub CboFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboFind.KeyDown
        If e.KeyCode = Keys.Escape Then
            conset.FindResult = ""
            Me.Close()
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            conset.FindResult = CboFind.Text
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub SkTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SkTimer.Tick
        If MainForm.DtpFrDate.Value > MainForm.DtpToDate.Value Then
            ' Stopping the timer first keeps further ticks from raising more message boxes while
            ' this one is open.
            SkTimer.Enabled = False
            MsgBox("License Expired")
            End
        End If
    End Sub

    Private Sub FrmFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SkTimer.Enabled = True
    End Sub
End Class
