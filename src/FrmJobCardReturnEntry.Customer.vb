' Drives keyboard-only customer entry on the job card return form: it fills the branch list, runs
' a live customer search into the cusflx grid while a name is typed, and copies a chosen
' customer's details into the address fields. Customers can be picked by typing a code, by
' pressing Enter on a grid row, or by an exact name match. The addressShow flag is shared state:
' it stops grid cell changes from loading details until a search has filled the grid. EntMode is
' set to 1 for a new entry (F1, Escape, or an unknown code) and to 7 when a grid row is used.
' Enter moves focus along a fixed chain of fields, and Escape in the address fields hides the grid
' and passes the key on to TxtPhone_KeyDown.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmJobCardReturnEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter moves focus to the date picker and passes the same key event to that picker's KeyDown
    ''' handler, so Enter handling carries on there. F1 reloads the active branches, using one of
    ''' two fill routines depending on the company code.
    ''' </summary>
    Private Sub CboBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles CboBranch.KeyDown
        If e.KeyCode = Keys.Enter Then
            DtpTranDate.Focus() : DtptranDate_KeyDown(DtpTranDate, e)
        ElseIf e.KeyCode = Keys.F1 Then
            ' For these two company codes the list is filled by FillComboBox1 and opened straight
            ' away by sending F4 to the focused combo.
            If UCase(Trim(conset.compcode)) = "SRR09" Or UCase(Trim(conset.compcode)) = "SRR15" Then
                CboBranch = conset.FillComboBox1(CboBranch, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", conset.MainCon, "", 1)
                CboBranch.Focus() : System.Windows.Forms.SendKeys.Send("{F4}")
            Else
                ' If the DEFAULTBRANCHCODE parameter evaluates to 0, every active branch is listed
                ' by name. Otherwise the default branch gets Rno 0 and every other branch gets Rno
                ' 1, and the union is ordered by rno. For example, with a parameter of 3, branch 3
                ' comes first and the rest follow, in no order fixed by the query.
                CboBranch = conset.FillComboBox(CboBranch, IIf(Val(Trim(conset.SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(conset.SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") union select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode not in(" & Val(Trim(conset.SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), conset.MainCon, "")
                ' When there are several branches nothing is preselected. A single branch is
                ' selected automatically, and an empty list prompts the user to create a branch.
                If CboBranch.Items.Count > 1 Then
                ElseIf CboBranch.Items.Count = 1 Then
                    CboBranch.Text = CboBranch.Items(0)
                Else
                    MsgBox("Please Create Branch")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each Leave handler calls BackColorSk with 0 and each Enter handler calls it with 1, so every
    ''' field switches between the same two states.
    ''' </summary>
    Private Sub CboBranch_Leave(sender As Object, e As EventArgs) Handles CboBranch.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub CboCashCounter_Leave(sender As Object, e As EventArgs) Handles CboCashCounter.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub cboProject_Leave(sender As Object, e As EventArgs) Handles cboProject.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub TxtName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
    ''' <summary>
    ''' Runs on every keystroke: it opens its own connection and shows the grid at a fixed position
    ''' and size. The query runs only when the trimmed text is longer than one character, so one
    ''' character leaves the grid showing its previous rows. addressShow is cleared first, so the
    ''' cell changes caused by rebinding do not load any customer.
    ''' </summary>
    Private Sub TxtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.TextChanged
        Dim Sqlconn As New SqlConnection
        Dim sqlstr As String = ""
        Sqlconn.ConnectionString = MainStr : Sqlconn.Open() : addressShow = False
        With cusflx
            .Visible = True : .Left = 13 : .Top = 83 : .Width = 950 : .Height = 255
            If Len(Trim(TxtName.Text)) > 1 Then
                ' Prefix match on name, cell, phone or code through the @name parameter. For
                ' example, "RA" matches "RAMESH" and a code beginning with RA. Vendors and rows
                ' with de = 'Y' are left out.
                sqlstr = "select distinct rno,cusname,cuscode,isnull(Cell,'') Cell, isnull(Phone,'') Phone,isnull(doorno,'')+ ' ' + isnull(add1,'')+ ' ' + isnull(area,'')+ ' ' + isnull(city,'') Address from Customer where isnull(Category,'')<>'VENDOR' and  isnull(de,'')<>'Y' and (cusname like @name + '%' or Cell like @name + '%' or phone like @name + '%' or cuscode like @name + '%') order by cusname"
                Dim adaptercin As New SqlDataAdapter(sqlstr, Sqlconn)
                adaptercin.SelectCommand.Parameters.AddWithValue("@name", Trim(TxtName.Text))
                Dim Dscin As New DataSet
                ' The table name carries the Node_Id suffix, and the same name is used to read the
                ' table back below.
                adaptercin.Fill(Dscin, "SKCUSREPO" & conset.Node_Id)
                .DataSource = Nothing
                .DataSource = Dscin.Tables("SKCUSREPO" & conset.Node_Id)
                .Refresh()
                ' Column 0 (rno) is hidden. Columns 1 to 5 are name, code, cell, phone and joined
                ' address. cusflx_EnterCell and cusflx_KeyDown read the name from column 1 and the
                ' code from column 2.
                .Cols(0).Visible = False
                .Cols(1).Width = 250 : .Cols(2).Width = 130 : .Cols(3).Width = 120 : .Cols(4).Width = 120 : .Cols(5).Width = 500
                ' Set only after a successful bind, so from here on, moving through the grid
                ' previews addresses.
                addressShow = True
            End If
        End With
        Sqlconn.Close()
    End Sub
    ''' <summary>
    ''' F1 starts a new entry by setting EntMode to 1 and clearing the code. Down sets EntMode to 7
    ''' and moves into the grid. Escape and Up hide the grid.
    ''' </summary>
    Private Sub TxtName_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtName.KeyDown
        If e.KeyCode = Keys.F1 Then
            EntMode = 1 : TxtCusCode.Text = ""
        ElseIf e.KeyCode = Keys.Enter Then
            ' Text whose Val is positive is treated as a customer code and passed to the code
            ' handler. Because Val reads leading digits, "12AB" becomes code 12.
            If Val(TxtName.Text) > 0 Then TxtCusCode.Text = TxtName.Text : TxtCusCode_KeyDown(TxtCusCode, e) : Exit Sub
            If Trim(TxtName.Text) <> "" Then
                MainForm.rs = New DataTable
                ' An exact name match, not a prefix match. Rows with de = 'Y' are excluded, but
                ' vendors are not.
                MainForm.StrSql = New SqlClient.SqlCommand("select distinct rno,cusname,doorno,add1,area,city,cuscode from Customer where isnull(de,'')<>'Y' and cusname =@cusname order by cusname", MainCon)
                MainForm.StrSql.Parameters.AddWithValue("@cusname", Trim(TxtName.Text))
                ' The shared command uses MainCon, so the connection is closed if it is open and
                ' then reopened before the reader runs.
                If MainForm.StrSql.Connection.State <> 0 Then MainForm.StrSql.Connection.Close()
                MainForm.StrSql.Connection.Open() : MainForm.RSS = MainForm.StrSql.ExecuteReader
                ' VB's And does not short-circuit, so Read always runs. A duplicate name triggers
                ' the confirmation only in new-entry mode (EntMode 1).
                If MainForm.RSS.Read And EntMode = 1 Then
                    MsgReturn = "No"
                    MsgMessage = "Party_Name Already Exists Are You Allow ?"
                    MsgTitle = "P.Ravindran"
                    MsgShow = "2" : MsgFocus = "1"
                    FrmMsgBox.ShowDialog()
                    ' "No" sends the user back to change the name. Accepting the duplicate goes on
                    ' to the code field, the same path as when no duplicate exists.
                    If MsgReturn = "No" Then
                        cusflx.Visible = False : TxtName.Focus()
                    Else
                        cusflx.Visible = False : TxtCusCode.Focus()
                    End If
                Else
                    cusflx.Visible = False : TxtCusCode.Focus()
                End If
            Else
                MsgBox("Invalid Name")
            End If
        ElseIf e.KeyCode = Keys.Down Then
            EntMode = 7 : cusflx.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
        ElseIf e.KeyCode = Keys.Up Then
            cusflx.Visible = False
        End If
    End Sub
    Private Sub TxtName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtName.KeyPress
        ' Forces each typed character to upper case, so names are stored and searched in capitals.
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    ''' <summary>
    ''' Previews the address of the highlighted grid row. This happens only after a search has set
    ''' addressShow, and only for rows with a name and a positive code.
    ''' </summary>
    Private Sub cusflx_EnterCell(sender As Object, e As EventArgs) Handles cusflx.EnterCell
        Dim rscode As SqlClient.SqlDataReader
        If addressShow = False Then Exit Sub
        With cusflx
            If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                rscode = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)), conset.MainCon)
                If rscode.Read Then
                    ' Appending "" turns DBNull columns into empty strings before they are
                    ' assigned to the text boxes.
                    TxtCo.Text = rscode.Item("cof") & "" : TxtDoorNo.Text = rscode.Item("doorno") & "" : TxtAddress1.Text = rscode.Item("add1") & "" : TxtAddress2.Text = rscode.Item("add2") & ""
                    TxtAddress3.Text = rscode.Item("add3") & "" : CboArea.Text = rscode.Item("area") & "" : CboCity.Text = rscode.Item("city") & ""
                    TxtPincode.Text = rscode.Item("pincode") & "" : TxtPhone.Text = rscode.Item("phone") & "" : TxtCellNo.Text = rscode.Item("cell") & ""
                    ' The code is cleared on purpose, so browsing rows shows an address without
                    ' choosing the customer. Only Enter in the grid sets the code.
                    TxtPanNo.Text = rscode.Item("PanNo") & "" : TxtCusCode.Text = ""
                End If
                rscode.Close()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Escape abandons the search: it returns to new-entry mode (EntMode 1), clears every customer
    ''' field and goes back to the name box. Enter chooses the highlighted row.
    ''' </summary>
    Private Sub cusflx_KeyDown(sender As Object, e As KeyEventArgs) Handles cusflx.KeyDown
        If e.KeyCode = Keys.Escape Then
            EntMode = 1
            TxtCusCode.Text = "" : TxtCo.Text = "" : TxtDoorNo.Text = "" : TxtAddress1.Text = "" : TxtAddress2.Text = "" : TxtAddress3.Text = "" : CboArea.Text = "" : CboCity.Text = ""
            TxtPincode.Text = "" : TxtPhone.Text = "" : TxtCellNo.Text = "" : TxtPanNo.Text = "" : TxtName.Text = "" : cusflx.Visible = False : TxtName.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Marking the key as handled stops the grid from acting on Enter itself. EntMode 7
            ' records that the customer came from the grid.
            e.Handled = True : EntMode = 7
            With cusflx
                If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                    MainForm.RSS = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)), conset.MainCon)
                    If MainForm.RSS.Read Then
                        TxtCo.Text = MainForm.RSS.Item("cof") & "" : TxtDoorNo.Text = MainForm.RSS.Item("doorno") & "" : TxtAddress1.Text = MainForm.RSS.Item("add1") & "" : TxtAddress2.Text = MainForm.RSS.Item("add2") & ""
                        TxtAddress3.Text = MainForm.RSS.Item("add3") & "" : CboArea.Text = MainForm.RSS.Item("area") & "" : CboCity.Text = MainForm.RSS.Item("city") & ""
                        TxtPincode.Text = MainForm.RSS.Item("pincode") & "" : TxtPhone.Text = MainForm.RSS.Item("phone") & "" : TxtCellNo.Text = MainForm.RSS.Item("cell") & ""
                        ' Unlike the preview, this also sets the name, Ecuscode and the code box,
                        ' and then moves to PAN after hiding the grid.
                        TxtPanNo.Text = MainForm.RSS.Item("PanNo") & "" : Ecuscode = MainForm.RSS.Item("cuscode") : TxtName.Text = MainForm.RSS.Item("cusname") & ""
                        TxtCusCode.Text = Val(Ecuscode) : .Visible = False : TxtPanNo.Focus()
                    End If
                End If
            End With
        End If
    End Sub
    Private Sub cusflx_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cusflx.KeyPress
        ' Every typed character is swallowed, so the grid can be moved through but not edited.
        e.Handled = True
    End Sub
    Private Sub TxtCusCode_Enter(sender As Object, e As EventArgs) Handles TxtCusCode.Enter
        Call BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Key codes 13 and 9 are Enter and Tab. A code that is found fills every field, hides the grid
    ''' and exits early after closing the reader.
    ''' </summary>
    Private Sub TxtCusCode_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCusCode.KeyDown
        Dim rscode As SqlClient.SqlDataReader
        If e.KeyCode = 13 Or e.KeyCode = 9 Then
            If Val(TxtCusCode.Text) > 0 Then
                rscode = SKDATA("select * from Customer where cuscode=" & Val(TxtCusCode.Text), conset.MainCon)
                If rscode.Read Then
                    TxtCo.Text = rscode.Item("cof") & "" : TxtDoorNo.Text = rscode.Item("doorno") & "" : TxtAddress1.Text = rscode.Item("add1") & "" : TxtAddress2.Text = rscode.Item("add2") & ""
                    TxtAddress3.Text = rscode.Item("add3") & "" : CboArea.Text = rscode.Item("area") & "" : CboCity.Text = rscode.Item("city") & ""
                    TxtPincode.Text = rscode.Item("pincode") & "" : TxtPhone.Text = rscode.Item("phone") & "" : TxtCellNo.Text = rscode.Item("cell") & ""
                    TxtPanNo.Text = rscode.Item("PanNo") & "" : Ecuscode = rscode.Item("cuscode") : TxtCusCode.Text = Val(Ecuscode)
                    TxtName.Text = rscode.Item("cusname") & "" : cusflx.Visible = False : rscode.Close() : Exit Sub
                End If
                rscode.Close()
            End If
            ' Reached only when the code was not found (or was not positive). A positive unknown
            ' code puts the form into new-entry mode.
            If Val(TxtCusCode.Text) > 0 Then EntMode = 1
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape hides the grid and passes the key to TxtPhone_KeyDown, the same as in each
            ' address field.
            cusflx.Visible = False : TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtCusCode_Leave(sender As Object, e As EventArgs) Handles TxtCusCode.Leave
        Call BackColorSk(sender, 0)
    End Sub
    ''' <summary>
    ''' Enter moves through a fixed chain: Co, door number, address 1, address 2, address 3, then
    ''' area.
    ''' </summary>
    Private Sub TxtCo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtDoorNo.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False : TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtCo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtCo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtDoorNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtDoorNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtAddress1.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False : TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtDoorNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtDoorNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtAddress1_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtAddress1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtAddress2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False : TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtAddress1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtAddress1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtAddress2_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtAddress2.KeyDown
        ' Address 2 and 3 also move on with Tab, as well as Enter.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            TxtAddress3.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False : TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtAddress2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtAddress2.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub TxtAddress3_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtAddress3.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            CboArea.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False : TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtAddress3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtAddress3.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub TxtAddress2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress2.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtAddress2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress2.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtAddress3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress3.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtAddress3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress3.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
    ''' <summary>
    ''' Enter skips from pincode straight to the cell number field.
    ''' </summary>
    Private Sub TxtPincode_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtPincode.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtCellNo.Focus()
        End If
    End Sub
    Private Sub TxtPincode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPincode.KeyPress
        ' Unlike the name and address lines, the typed character is kept as it is, without
        ' upper-casing.
        e.KeyChar = Chr(Asc(e.KeyChar))
    End Sub
    Private Sub TxtPincode_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtPincode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
End Class
