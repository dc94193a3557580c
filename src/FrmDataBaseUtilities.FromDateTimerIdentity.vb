' Handles date entry on a database-utilities form, a timer that ends the program once a date range
' has lapsed, and a routine that drops a named column from a table when that table has no identity
' column.
Imports System.Data.SqlClient
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    Private Sub DtpFrDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpFrDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Sets the To date to 31 March of the year after the From date's year, so a From date
            ' in year N gives 31 March of N+1.
            DtpToDate.Value = "31/MAR/" & Year(Format(DtpFrDate.Value, "dd/MMM/yyyy")) + 1
            DtpToDate.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            FrameInstall.Visible = False
        End If
    End Sub
#Region "Validation"
    Private Sub SkTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SkTimer.Tick
        ' Ends the whole application once the main form's From date passes its To date.
        If MainForm.DtpFrDate.Value > MainForm.DtpToDate.Value Then
            SkTimer.Enabled = False
            MsgBox("License Expired")
            End
        End If
    End Sub
#End Region
    Private Sub CheckIdentity(ByVal StrStr As String)
        Dim Con As New SqlConnection, MainStr As String

        If Con.State <> ConnectionState.Closed Then Con.Close()
        MainStr = conset.MainStr
        ' Replaces only the first occurrence, pointing the connection at the selected database.
        MainStr = Replace(MainStr, compcode + "MAIN", Trim(LBLDATABASENAME.Text), 1)
        Con.ConnectionString = MainStr
        Con.Open()

        ' Lists the identity columns of the named table, with single quotes doubled in the name.
        Rs = SKDATA("Select t.TABLE_NAME,c.COLUMN_NAME,c.TABLE_CATALOG,c.TABLE_SCHEMA" _
                  & " From INFORMATION_SCHEMA.COLUMNS AS c" _
                  & " JOIN INFORMATION_SCHEMA.TABLES AS t" _
                  & " ON t.TABLE_NAME = c.TABLE_NAME" _
                  & " Where COLUMNPROPERTY(OBJECT_ID(c.TABLE_NAME),c.COLUMN_NAME,'IsIdentity') = 1" _
                  & " AND t.TABLE_NAME ='" & Replace(Trim(LblTableName.Text), "'", "''") & "'", Con)
        If Not Rs.Read Then
            Rs.Close()
            On Error GoTo er
            ' Runs only when no identity column was found; closing brackets are doubled so names
            ' stay inside their brackets.
            SKCREATE1("Alter Table [" & Replace(Trim(LBLDATABASENAME.Text), "]", "]]") & "].Dbo.[" & Replace(Trim(LblTableName.Text), "]", "]]") & "] Drop Column [" & Replace(Trim(StrStr), "]", "]]") & "]", Con)
        End If
        Rs.Close()
        Con.Close()
        Exit Sub
er:     MsgBox(Err.Description)
        Con.Close()
    End Sub
End Class
