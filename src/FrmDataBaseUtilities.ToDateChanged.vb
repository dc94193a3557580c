Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on each DtpToDate value change; the empty body takes no action.
    ''' </summary>
    Private Sub DtpToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtpToDate.ValueChanged
    End Sub


End Class
