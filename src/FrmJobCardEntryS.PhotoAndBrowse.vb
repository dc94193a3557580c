' Handles the job-card form's photo, grid-deletion and lookup-list events. A photo reaches
' PhotoPicture from a camera frame or from a chosen file. Both paths first write the image to a
' per-node file under SKCurDir, named from Node_Id plus "JOB.jpg". They then load that file and
' show PhotoPicture in place of PhotoPicture1. Deletion reads the selected grid row's keys into
' form-level fields and soft-deletes the matching JobWorks record before removing the row. F1 on
' the two combo boxes refills their lists from the database, and Enter copies their text into
' TxtModel.
Imports System.Data.SqlClient
Partial Public Class FrmJobCardEntryS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends message 1035 to the capture window hCap and shows PhotoPicture in place of
    ''' PhotoPicture1. cmdSnap calls this handler directly, so it must not depend on its sender or
    ''' event arguments.
    ''' </summary>
    Private Sub cmdCloseCamara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseCamara.Click
        Dim pts As Integer
        pts = SendMessage(hCap, 1035, 0&, 0&)
        PhotoPicture.Visible = True
        PhotoPicture1.Visible = False
        PhotoPicture.Refresh()
        PhotoPicture1.Refresh()
    End Sub
    Private Sub cmdSnap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSnap.Click
        Dim AXCAP As SKWEBCAMARA.SKWEBCAM = New SKWEBCAMARA.SKWEBCAM
        ' The frame is written to disk by the SKWEBCAMARA object between two 1074 messages to
        ' hCap. The first is sent with 0 and the second with -1. The JOB.jpg file must exist
        ' before it is loaded two lines below.
        SendMessage(hCap, 1074, 0&, 0&)
        AXCAP.SKWeb(hCap, 1049, 0, (SKCurDir & "\" & Node_Id & "JOB.jpg"))
        SendMessage(hCap, 1074, -1, 0&)
        PhotoPicture.Load((SKCurDir & "/" & Node_Id & "JOB.jpg"))
        ' Reuses the close handler to send 1035 and bring PhotoPicture back, then hands focus to
        ' TxtModel.
        Call cmdCloseCamara_Click(cmdCloseCamara, e)
        TxtModel.Focus()
    End Sub
    Private Sub cmdphotoclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdphotoclear.Click
        ' Resets the displayed photo to the shared placeholder sksun.jpg; the per-node JOB.jpg
        ' file on disk is left as it is.
        PhotoPicture.Load((SKCurDir & "/sksun.jpg"))
    End Sub
    Private Sub cmdFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFile.Click
        If SKOpenFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' A blank file name, or a path that Dir cannot find, falls back to the placeholder without
        ' copying anything.
        If Trim(SKOpenFileDialog.FileName) = "" Or Dir(SKOpenFileDialog.FileName) = "" Then
            PhotoPicture.Load((SKCurDir & "/sksun.jpg"))
        Else
            ' The placeholder is loaded before FileCopy replaces the per-node JOB.jpg. The copied
            ' file is loaded only after that, so the box shows the node's own copy rather than the
            ' picked path.
            PhotoPicture.Load((SKCurDir & "/sksun.jpg"))
            FileCopy(SKOpenFileDialog.FileName, (SKCurDir & "\" & Node_Id & "JOB.jpg"))
            PhotoPicture.Load((SKCurDir & "/" & Node_Id & "JOB.jpg"))
        End If
        PhotoPicture.Visible = True
        PhotoPicture1.Visible = False
        PhotoPicture.Refresh()
        PhotoPicture1.Refresh()
        TxtModel.Focus()
    End Sub

    Private Sub Msf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Msf.KeyPress
        ' Marking every key press as handled stops typed characters from reaching the grid.
        e.Handled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FillView("Y")
    End Sub

  
    Private Sub TxtSNoV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSNoV.KeyDown

    End Sub

    Private Sub TxtSNoV_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSNoV.TextChanged

    End Sub

    Private Sub TxtBookNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBookNo.KeyDown
        ' Enter moves on to the serial-number box. Escape closes the GroupBox2 panel and returns
        ' focus to the grid, the same as GroupBox2_KeyDown does.
        If e.KeyCode = Keys.Enter Then
            TxtSNo.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            GroupBox2.Visible = False
            Msf.Focus()
        End If
    End Sub

    Private Sub TxtBookNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBookNo.TextChanged

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub GroupBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GroupBox2.KeyDown
        If e.KeyCode = Keys.Escape Then
            GroupBox2.Visible = False
            Msf.Focus()
        End If
    End Sub

    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        If MsgBox("Are You Conrim Delete", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "J.Smith") = MsgBoxResult.Yes Then
           Dim Msf1 As C1.Win.C1FlexGrid.C1FlexGrid = Msf
           ' Only row indexes above 0 are acted on, so nothing is deleted at 0 or below. Each key
           ' cell is joined with "" so an empty cell becomes "", which Val turns into 0. The
           ' values go into form-level fields rather than locals.
           If Msf1.Row > 0 Then
                ERefNo = Val(Msf1(Msf1.Row, "RefNo") & "")
                EReceiptNo = Val(Msf1(Msf1.Row, "JobNo") & "")
                EYearNo = Trim(Msf1(Msf1.Row, "YearControl") & "")
                EBillNo = Trim(Msf1(Msf1.Row, "JobCardNo") & "")
               ' This is a soft delete: De is set to 'Y' on the record matching job card,
               ' reference, receipt number and year. Rows already marked 'Y' are not touched
               ' again, and single quotes in the text keys are doubled. The grid row is removed
               ' only when SKCREATE returns True.
               If SKCREATE("update JobWorks Set De='Y' where JobCardNo='" & Replace(Trim(EBillNo), "'", "''") & "' and RefNo=" & Val(ERefNo) & " and JobCardRecIssNo=" & EReceiptNo & " and isnull(de,'')<>'Y' and YearControl='" & Replace(Trim(EYearNo), "'", "''") & "'", TranCon) = True Then
                  Msf1.Rows.Remove(Msf1.Row)
                  MsgBox("Delete Success")
                  Msf1.Focus()
               Else
                  MsgBox("Error Kindly ReTry")
               End If
            End If
         End If
      End Sub

   Private Sub CboImport_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboImport.Enter
      Call BackColorSk(sender, 1)
   End Sub

   Private Sub CboImport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboImport.KeyDown
      If e.KeyCode = Keys.Enter Then
         ' Enter appends the chosen remark after a space, so "Screen" plus "cracked" gives "Screen
         ' cracked". Focus stays on the combo, so several remarks can be added in turn. F1 reloads
         ' the distinct active remarks from Params.
         TxtModel.Text = Trim(TxtModel.Text) + " " + Trim(CboImport.Text)
      ElseIf e.KeyCode = Keys.Escape Then
         TxtModel.Focus()
      ElseIf e.KeyCode = Keys.F1 Then
         CboImport = FillComboBoxNormal(CboImport, "Select distinct Remarks Name from Params where isnull(Active,'')<>'N' Order by Name", MainCon, "")
      End If
   End Sub

   Private Sub CboImport_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboImport.Leave
      Call BackColorSk(sender, 0)
   End Sub

   Private Sub CboImport_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboImport.SelectedIndexChanged

   End Sub

   Private Sub CboModel1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel1.Enter
      Call BackColorSk(sender, 1)
   End Sub

   Private Sub CboModel1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboModel1.KeyDown
      If e.KeyCode = Keys.Enter Then
         ' Enter replaces TxtModel's text with the chosen complaint rather than appending to it,
         ' unlike CboImport.
         TxtModel.Text = Trim(CboModel1.Text)
         TxtModel.Focus()
      ElseIf e.KeyCode = Keys.F1 Then
         Dim ModelCon As SqlConnection
         Dim ModelCmd As SqlDataAdapter, ModelDs As DataSet
         ModelCon = New SqlConnection
         ModelCon.ConnectionString = TranStr
         Try
         ModelCon.Open()
         ' Lists distinct complaint texts from non-deleted job records, keeping only those longer
         ' than 10 characters. A 10-character entry is dropped, and an 11-character one is kept.
         ModelCmd = New SqlDataAdapter("Select Distinct Complaints Name from JobWorks where isnull(de,'')<>'Y' and len(isnull(Complaints,''))>10 Order by Name", ModelCon)
         R = 0
         ModelDs = New DataSet
         ModelCmd.Fill(ModelDs, "SKModelo" + Node_Id)
         With CboModel1
            ' DataSource is cleared before the new table, named with Node_Id as a suffix, is
            ' bound; Name serves as both value and display member.
            .DataSource = Nothing
            .DataSource = ModelDs.Tables("SKModelo" + Node_Id)
            .ValueMember = "Name"
            .DisplayMember = "Name"
            .Refresh()
         End With
         Finally
         ' Finally closes the connection even when Open or Fill throws; the exception itself still
         ' propagates out of the handler.
         ModelCon.Close()
         End Try
      End If
   End Sub

   Private Sub CboModel1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel1.Leave
      Call BackColorSk(sender, 0)
   End Sub

   Private Sub CboModel1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel1.SelectedIndexChanged

   End Sub
End Class
