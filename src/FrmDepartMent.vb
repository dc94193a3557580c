' Maintains the Department table through a keyboard-driven form; pressing Enter moves through the
' fields in the order name, active flag, order, three email boxes, cell and code. Pressing Enter
' in the code box runs its checks and, when they pass, calls save. EntMode is the shared state:
' emp and Escape on the grid set it to 1 (add), and choosing a grid row with Enter sets it to 2
' (edit) and keeps that row's code in lblDepartmentCode. The duplicate checks and the save step
' read both EntMode and lblDepartmentCode. Saving runs its SQL in one transaction on a new
' connection, while the checks use the shared HeadMainCon opened at load.
Imports System.Data.SqlClient

Public Class FrmDepartMent
    Dim R As Integer
    ''' <summary>
    ''' 1 means a new record and 2 means editing a row picked from the grid; only these two values
    ''' make save show its confirmation prompt.
    ''' </summary>
    Dim EntMode As Integer
    ''' <summary>
    ''' Holds the confirmation answer as text, and save compares it with vbYes before it writes
    ''' anything.
    ''' </summary>
    Dim SkCon As String
    ''' <summary>
    ''' save builds StrColumn and StrInsert in step, so the Nth column name always pairs with the
    ''' Nth value in the insert statement.
    ''' </summary>
    Dim StrColumn As String
    Dim StrInsert As String
    ''' <summary>
    ''' Set by HoConChk; Load reads it to decide whether to finish setting up the form.
    ''' </summary>
    Dim HoCon As Boolean
    ''' <summary>
    ''' Sets the size, the position and KeyPreview again on every activation, so the form returns to
    ''' the top-left corner even after it has been moved or restored.
    ''' </summary>
    Private Sub FrmDepartMent_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Me.Width = 1020
        Me.Height = 685
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
    End Sub
    Private Sub FrmDepartMent_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Width = 1020
        Me.Height = 685
        SkTimer.Enabled = True
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
        ' Reopens the shared connection first, because the duplicate checks that run later read
        ' through HeadMainCon.
        HoConChk()
        ' If the connection failed, the Active combo is left empty, so a later save would write an
        ' empty Active flag.
        If HoCon = False Then
            MsgBox("Head Office Not Set")
            Exit Sub
        End If
        With CboActive
            .Items.Clear()
            .Items.Add("YES")
            .Items.Add("NO")
            .Text = .Items.Item(0)
        End With

    End Sub
    ''' <summary>
    ''' Attaches the form to MainForm as an MDI child, and shows the parent so the child has a
    ''' visible container.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        MdiParent = MainForm
        MainForm.Show()
    End Sub
    Private Sub cmdMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMain.Click


    End Sub

    ''' <summary>
    ''' Minimizes the form rather than closing it, so the open instance and its field values stay in
    ''' place for the next time it is shown.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()

    End Sub

    ''' <summary>
    ''' Uses a separate connection for the grid, so the shared HeadMainCon is never tied up by this
    ''' fill.
    ''' </summary>
    Private Sub CmdView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdView.Click
        Dim MainmenuCon As New SqlConnection
        MainmenuCon.ConnectionString = HeadMainStr
        MainmenuCon.Open()
        ' isnull turns a NULL de into an empty string, so rows with no flag are listed too; only
        ' rows with de = 'Y' are hidden.
        Dim MainmenuDa As New SqlDataAdapter("Select DepartmentOrder,Department,DepartmentCode,Active,Updated,UpTime,UpStaff,Rno,Email,Email1,Email2,Cell from Department where isnull(de,'')<>'Y' order by DepartmentOrder", MainmenuCon)
        Dim MainmenuDs As New DataSet
        ' The table name ends in Node_Id, and the grid binding below must use that same name.
        MainmenuDa.Fill(MainmenuDs, "SKDepartment" & Node_Id)
        MainmenuCon.Close()
        With DataProduct
            .Visible = True
            .Left = 6
            .Top = 20
            .Height = 350
            .Width = 558
            .DataSource = MainmenuDs.Tables("SKDepartment" & Node_Id)
            .Refresh()
        End With
    End Sub
    Private Sub CmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdSave.Click
    End Sub
    ''' <summary>
    ''' Reached only from the code box's Enter handler, after the name, order and code checks have
    ''' run.
    ''' </summary>
    Private Sub save()
        If EntMode = 1 Then
            SkCon = MsgBox("Do You Want Add Record", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Lantalor Question?")
        End If
        If EntMode = 2 Then
            SkCon = MsgBox("Do You Want Edit Record", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Lantalor Question?")
        End If
        If SkCon = vbYes Then
            StrColumn = "Department,"
            ' The department name is trimmed, upper-cased, and has each single quote doubled so
            ' that it stays inside its SQL string quotes.
            StrInsert = "'" & Replace(UCase(Trim(TxtDepartment.Text)), "'", "''") & "'" & ","
            StrColumn = StrColumn & "DepartmentCode,"
            ' In edit mode the stored code comes from lblDepartmentCode, so any change typed into
            ' TxtDepartmentCode is ignored; the record keeps the code it was loaded with.
            If EntMode = 1 Then
                StrInsert = StrInsert & Val(TxtDepartmentCode.Text) & ","
            Else
                StrInsert = StrInsert & Val(lblDepartmentCode.Text) & ","
            End If
            StrColumn = StrColumn & "DepartmentOrder,"
            ' Val keeps only the leading number, so "12abc" becomes 12 and text with no leading
            ' digits becomes 0.
            StrInsert = StrInsert & Val(Trim(TxtDepartmentOrder.Text)) & ","
            StrColumn = StrColumn & "Active,"
            ' Keeps only the first letter of the combo text: "YES" becomes 'Y' and "NO" becomes
            ' 'N'.
            StrInsert = StrInsert & "'" & UCase(Mid(Trim(CboActive.Text), 1, 1)) & "'" & ","
            StrColumn = StrColumn & "Email,"
            StrInsert = StrInsert & "'" & Replace(Trim(TxtEmail.Text), "'", "''") & "'" & ","
            StrColumn = StrColumn & "Email1,"
            StrInsert = StrInsert & "'" & Replace(Trim(TxtEmail1.Text), "'", "''") & "'" & ","
            StrColumn = StrColumn & "Email2,"
            StrInsert = StrInsert & "'" & Replace(Trim(TxtEmail2.Text), "'", "''") & "'" & ","
            StrColumn = StrColumn & "Cell,"
            StrInsert = StrInsert & "'" & Replace(Trim(TxtCell.Text), "'", "''") & "'" & ","
            StrColumn = StrColumn & "upstaff,"
            StrInsert = StrInsert & "'" & Val(frmSKSUNMAIN.lblusercode.Text) & "',"

            StrColumn = StrColumn & "updated,"
            StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"

            StrColumn = StrColumn & "uptime"
            ' The parts are not zero-padded, so 09:05:07 is stored as '9:5:7'.
            StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "'"

            ' Any failure from here on jumps to L1 with Err set; a run with no errors also reaches
            ' L1, where an empty Err.Description means success.
            On Error GoTo L1
            Dim SCN As New SqlConnection(HeadMainStr)
            SCN.Open()
            ' The reader must be closed before the transaction starts, because the connection
            ' cannot run another command while a reader is still open on it.
            Dim CA As New SqlCommand("Select * from sysobjects", SCN)
            Dim DR As SqlDataReader = CA.ExecuteReader()
            If DR.IsClosed = False Then
                DR.Close()
            End If
            Dim Tr As SqlTransaction
            Tr = SCN.BeginTransaction()
            CA.Transaction = Tr
            ' An edit is done as a delete followed by an insert in the same transaction, so the
            ' old row and the new row are written or discarded together.
            If EntMode = 2 Then
                CA.CommandText = "Delete from Department where DepartmentCode=" & Val(lblDepartmentCode.Text)
                CA.ExecuteNonQuery()
            End If
            CA.CommandText = "insert into Department(" & StrColumn & ") values (" & StrInsert & ")"
            CA.ExecuteNonQuery()
L1:
0:          If Trim(Err.Description) <> "" Then
                MsgBox(Err.Description)
                ' Tr is still Nothing if the error happened before BeginTransaction (for example,
                ' when the connection fails to open), so the rollback is guarded.
                If Tr IsNot Nothing Then Tr.Rollback()
            Else
                Tr.Commit()
                If EntMode = 1 Then
                    MsgBox("Saved", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "S.Solsatro")
                Else
                    MsgBox("Edit Succes", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "S.Solsatro")
                End If
                CmdAdd.Focus()

            End If
            SCN.Close()
        End If
    End Sub
    Private Sub CmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        emp()
    End Sub
    ''' <summary>
    ''' Clears the input boxes and puts the form into add mode; TxtDepartmentOrder and
    ''' lblDepartmentCode keep their old values.
    ''' </summary>
    Private Sub emp()
        TxtDepartmentCode.Text = ""
        TxtDepartment.Text = ""
        TxtEmail.Text = ""
        TxtEmail1.Text = ""
        TxtEmail2.Text = ""
        TxtCell.Text = ""
        With CboActive
            .Items.Clear()
            .Items.Add("YES")
            .Items.Add("NO")
            .Text = .Items.Item(0)
        End With
        EntMode = 1
        TxtDepartment.Focus()
    End Sub
    Private Sub TxtDepartmentCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDepartmentCode.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub TxtDepartmentCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDepartmentCode.KeyDown
        Dim DR As SqlDataReader
        If e.KeyCode = Keys.Enter Then
            ' In add mode an empty or zero code becomes 1, and then goes through the same
            ' existence check as a typed code.
            If Val(TxtDepartmentCode.Text) = 0 And EntMode = 1 Then
                TxtDepartmentCode.Text = 1
            End If
            If Val(TxtDepartmentCode.Text) > 0 Then
                DR = SKDATA("select * from Department where DepartmentCode=" & Val(TxtDepartmentCode.Text), HeadMainCon)
                ' A code that already exists only blocks saving in add mode; in edit mode the row
                ' is expected to exist, so save runs.
                If DR.Read = True And EntMode = 1 Then
                    If MsgBox("This Department Code Already Exist Are You Auto Generate Department Code", MsgBoxStyle.YesNo) = vbYes Then
                        DR = SKDATA("select max(Departmentcode) Departmentcode from Department ", HeadMainCon)
                        If DR.Read = True Then
                            ' Uses the highest code plus one, for example max 7 gives 8; on an
                            ' empty table max returns NULL, & "" turns it into "", Val gives 0,
                            ' and the result is 1.
                            TxtDepartmentCode.Text = Val(DR.Item("Departmentcode") & "") + 1
                        End If
                    Else
                        TxtDepartmentCode.Focus()
                    End If
                Else
                    ' In add mode this point is reached only for a code that is not yet in use.
                    save()

                End If
            Else
                MsgBox("Invalid DepartmentCode")
                TxtDepartmentCode.Focus()
            End If
        End If
    End Sub
    Private Sub TxtDepartmentCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDepartmentCode.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtDepartmentCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDepartmentCode.TextChanged

    End Sub
    Private Sub TxtDepartment_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDepartment.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub TxtDepartment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDepartment.KeyDown
        Dim DR As SqlDataReader
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtDepartment.Text) = "" Then
                MsgBox("Invalid Department")
                TxtDepartment.Focus()
                Exit Sub
            End If
            ' The duplicate-name check compares the trimmed name; in edit mode it leaves out the
            ' row being edited by its original code.
            If EntMode = 1 Then
                DR = SKDATA("select * from Department where Department='" & Replace(Trim(TxtDepartment.Text), "'", "''") & "'", HeadMainCon)
            Else
                ' isnull lets rows whose DepartmentCode is NULL still be compared as code 0, so
                ' they count as duplicates of the typed name.
                DR = SKDATA("select * from Department where Department='" & Replace(Trim(TxtDepartment.Text), "'", "''") & "' and isnull(DepartmentCode,0)<>" & Val(lblDepartmentCode.Text), HeadMainCon)
            End If
            If DR.Read = True Then
                MsgBox("This Department Already Exist")
                TxtDepartment.Focus()
            Else
                CboActive.Focus()
            End If
        End If
    End Sub
    Private Sub CboActive_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboActive.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub CboActive_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboActive.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtDepartmentOrder.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Escape returns to add mode without loading anything; Enter copies the current grid row into
    ''' the fields for editing.
    ''' </summary>
    Private Sub DataProduct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataProduct.KeyDown
        Dim j As Integer
        If e.KeyCode = Keys.Escape Then
            EntMode = 1
            DataProduct.Visible = False
        ElseIf e.KeyCode = Keys.Enter Then
            With DataProduct
                j = .CurrentRow.Index
                TxtDepartment.Text = Trim(.Item("Department", j).Value)
                TxtDepartmentCode.Text = Val(.Item("DepartmentCode", j).Value)
                ' Keeps the original code apart from the editable text box; the edit-mode
                ' duplicate checks and the delete in save both read this label.
                lblDepartmentCode.Text = Val(TxtDepartmentCode.Text)
                TxtEmail.Text = Trim(.Item("Email", j).Value & "")
                TxtEmail1.Text = Trim(.Item("Email1", j).Value & "")
                TxtEmail2.Text = Trim(.Item("Email2", j).Value & "")
                TxtCell.Text = Trim(.Item("Cell", j).Value & "")
                ' The combo is set to YES first and switched to NO only when the stored flag is
                ' exactly "N", so any other value shows as YES.
                CboActive.Text = CboActive.Items.Item(0)

                TxtDepartmentOrder.Text = Val(Trim(.Item("DepartmentOrder", j).Value & ""))
                If Trim(.Item("Active", j).Value) = "N" Then
                    CboActive.Text = CboActive.Items.Item(1)
                End If
                .Visible = False
                EntMode = 2
                TxtDepartment.Focus()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Sets backcolor through late binding on an Object, so it works for any control passed in; 1
    ''' gives aqua for a focused field and any other value gives white.
    ''' </summary>
    Public Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.backcolor = Color.Aqua
        Else
            Str.backcolor = Color.White
        End If
    End Sub
    Private Sub TxtDepartment_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDepartment.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtDepartmentOrder_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDepartmentOrder.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' A non-zero order is required; a clash with another row offers the next free order number,
    ''' and if there is no clash focus moves on to the emails.
    ''' </summary>
    Private Sub TxtDepartmentOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDepartmentOrder.KeyDown
        Dim DR As SqlDataReader
        If e.KeyCode = Keys.Enter Then
            If Val(Trim(TxtDepartmentOrder.Text)) > 0 Then
                If EntMode = 1 Then
                    DR = SKDATA("select * from Department where DepartmentOrder=" & Val(Trim(TxtDepartmentOrder.Text)), HeadMainCon)
                Else
                    ' In edit mode the row being edited is left out, so a record can keep its own
                    ' order number.
                    DR = SKDATA("select * from Department where DepartmentOrder=" & Val(Trim(TxtDepartmentOrder.Text)) & " and DepartmentCode<>" & Val(lblDepartmentCode.Text), HeadMainCon)
                End If
                If DR.Read = True Then
                    If MsgBox("This Department Order Already Exist Are You Auto Generate Department Order", MsgBoxStyle.YesNo) = vbYes Then
                        DR = SKDATA("select max(Departmentorder) Departmentorder from Department ", HeadMainCon)
                        If DR.Read = True Then
                            ' Works like the code auto-number: a maximum of 12 gives 13, and an
                            ' empty table gives 1.
                            TxtDepartmentOrder.Text = Val(DR.Item("Departmentorder") & "") + 1
                        End If
                    Else
                        TxtDepartmentOrder.Focus()
                    End If
                Else
                    TxtEmail.Focus()

                End If
            Else
                MsgBox("Invalid DepartmentOrder")
                TxtDepartmentOrder.Focus()
            End If
        End If
    End Sub
    Private Sub TxtDepartmentOrder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDepartmentOrder.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub CboActive_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboActive.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtEmail_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEmail.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub TxtEmail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEmail.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtEmail1.Focus()
        End If
    End Sub
    Private Sub TxtEmail1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEmail1.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub TxtEmail1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEmail1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtEmail2.Focus()
        End If
    End Sub
    Private Sub TxtEmail2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEmail2.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub TxtEmail2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEmail2.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtCell.Focus()
        End If
    End Sub
    Private Sub TxtEmail2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEmail2.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtEmail2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEmail2.TextChanged

    End Sub
    Private Sub TxtCell_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCell.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Closes the entry loop by sending focus to the code box, whose Enter handler triggers the
    ''' save.
    ''' </summary>
    Private Sub TxtCell_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCell.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtDepartmentCode.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Compares the two date pickers on MainForm on every tick; if the start date is later than the
    ''' end date, End stops the whole application after the message box.
    ''' </summary>
    Private Sub SkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkTimer.Tick
        If MainForm.DtpFrDate.Value > MainForm.DtpToDate.Value Then
            SkTimer.Enabled = False
            MsgBox("License Expired")
            End
        End If
    End Sub
    Private Sub CmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdDelete.Click

    End Sub
    Private Sub TxtCell_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCell.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtCell_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCell.TextChanged

    End Sub
    Private Sub TxtEmail_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEmail.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtEmail1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEmail1.Leave
        BackColorSk(sender, 0)
    End Sub
    ''' <summary>
    ''' Closes HeadMainCon if it is open, resets its connection string, and reopens it; HoCon
    ''' becomes True only once Open has succeeded.
    ''' </summary>
    Private Sub HoConChk()
        On Error GoTo L0
        HoCon = False
        If HeadMainCon.State <> ConnectionState.Closed Then
            HeadMainCon.Close()
        End If
        HeadMainCon.ConnectionString = HeadMainStr
        HeadMainCon.Open()
        HoCon = True
        Exit Sub
' Reached only on an error; HoCon keeps the False value it was given at the start, and the error
' text is shown.
L0:
        MsgBox(Err.Description)
    End Sub
End Class
