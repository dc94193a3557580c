''' <summary>
''' Maintains cash counter records in the CashCounter table, each with a name, a code, a node id, a
''' branch and an active flag. The user moves between fields with Enter in the order name, branch,
''' active, code; Enter on the code runs the duplicate checks and then save, which inserts when
''' EntMode is 1 and updates when it is 2. CmdView fills the DataProduct grid. In that grid, Enter
''' copies a row into the fields and switches to edit mode, Escape returns to add mode, and F3
''' writes the row's document counters back after a password prompt. On load the head office
''' connection is opened first, because the code and node id checks run against it. A timer ends the
''' application once the main form's from-date passes its to-date, and cmdGeneerate builds or
''' extends the table schema for a fixed set of company codes.
''' </summary>
Public Class frmCashCounter
    ''' <summary>
    ''' Form-level index used by the branch loop in save; DataProduct_KeyDown declares its own local
    ''' R that hides this one.
    ''' </summary>
    Dim R As Integer
    ''' <summary>
    ''' Entry mode read by save and the key handlers: 1 means add, 2 means edit. It starts at 0, and
    ''' in that state save does nothing because neither branch matches.
    ''' </summary>
    Dim EntMode As Integer
    ''' <summary>
    ''' Holds the answer to the confirm prompt in save. It is only assigned when EntMode is 1 or 2,
    ''' so otherwise it keeps whatever value it had before.
    ''' </summary>
    Dim SkCon As String
    ''' <summary>
    ''' In add mode this accumulates the column list; in edit mode it holds the whole UPDATE
    ''' statement as it is built.
    ''' </summary>
    Dim StrColumn As String
    ''' <summary>
    ''' Value list for the INSERT, built in the same order as StrColumn so that each value lines up
    ''' with its column.
    ''' </summary>
    Dim StrInsert As String
    ''' <summary>
    ''' Set by HoConChk; True only when the head office connection opened without error.
    ''' </summary>
    Dim HoCon As Boolean
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        Me.MdiParent = MainForm
        MainForm.Show()
    End Sub

    ''' <summary>
    ''' Does not close the form. It minimises the form, shows Picture1 on the main form and lets
    ''' MainForm.ViewSet rearrange the main view.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()

    End Sub


    ''' <summary>
    ''' Highlights the focused input: Pattern 1 paints the control aqua, and any other value paints
    ''' it white. The control is passed as Object, so backcolor is resolved late-bound and any
    ''' control with that property works.
    ''' </summary>
    Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)

        If Pattern = 1 Then
            Str.backcolor = Color.Aqua
        Else
            Str.backcolor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Loads every cash counter, sorted by name, into the DataProduct grid and places the grid over
    ''' the entry area. That grid is where a row is chosen for editing or for the F3 counter
    ''' write-back.
    ''' </summary>
    Private Sub CmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdView.Click
        Dim Con As New SqlClient.SqlConnection()
        Dim Da As SqlClient.SqlDataAdapter
        Dim Ds As DataSet
        Con.ConnectionString = MainStr
        Con.Open()

        Da = New SqlClient.SqlDataAdapter("Select * from CashCounter order by CashCounter", Con)
        Ds = New DataSet
        ' The DataSet table name carries the Node_Id suffix, and the DataSource lookup below must
        ' use the same name.
        Da.Fill(Ds, "SKCashCounter" + Node_Id)
        Con.Close()
        With DataProduct
            .Visible = True
            .Left = 0
            .Top = 3
            .Height = 257
            .Width = 570

            .DataSource = Ds.Tables("SKCashCounter" + Node_Id)
            .Refresh()
        End With
    End Sub


    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
    End Sub


    ''' <summary>
    ''' Writes the entered counter to the database. It is reached from the code field's Enter key
    ''' after the duplicate checks. It inserts when EntMode is 1 and updates when it is 2, and each
    ''' path runs inside its own SqlTransaction.
    ''' </summary>
    Private Sub save()

        ' Adding requires the signed-in user name and user code to match fixed values and the
        ' password prompt to return a fixed string. Otherwise save returns before asking anything.
        If EntMode = 1 Then
            If UserName = "SOLSATRO.S" And Val(UserCode) = 1 Then
                MsgReturn = ""
                MsgMessage = "Enter Password"
                MsgTitle = "S.Solsatro"
                ' FrmMsgBox reads its prompt from the shared MsgMessage, MsgTitle and MsgShow
                ' globals and returns the text typed into MsgReturn. The password mask is removed
                ' again afterwards so that later prompts show plain text.
                FrmMsgBox.TxtInput.PasswordChar = "*"
                FrmMsgBox.TxtInput.Text = ""
                MsgShow = "3"
                FrmMsgBox.ShowDialog()
                FrmMsgBox.TxtInput.PasswordChar = ""

                If UCase(Trim(MsgReturn)) <> "YOUR_BRANCH_PASSWORD" Then
                    MsgBox("Invalid Password")
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If
        
        If EntMode = 1 Then SkCon = MsgBox("Do You Want Add Record", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Lantalor Question?")
        If EntMode = 2 Then SkCon = MsgBox("Do You Want Edit Record", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Lantalor Question?")
        If SkCon = vbYes Then

            If EntMode = 1 Then

                StrColumn = "CashCounter,"
                ' Text values are trimmed, upper-cased and have single quotes doubled so they fit
                ' inside SQL string literals.
                StrInsert = "'" + UCase(Trim(TxtCashcounterName.Text)).Replace("'", "''") + "',"

                StrColumn = StrColumn + "CashCounterCode,"
                StrInsert = StrInsert + "'" + UCase(Trim(TxtCashCounterCode.Text)).Replace("'", "''") + "',"

                StrColumn = StrColumn + "Node_ID,"
                StrInsert = StrInsert + "'" + UCase(Trim(TxtNodeid.Text)).Replace("'", "''") + "',"

                StrColumn = StrColumn + "BranchCode,"
                ' Branch code is the text after the first backtick in SelectedValue, e.g.
                ' "MAIN`12" gives InStr 5, Mid from 6, so "12" and then 12. With no backtick InStr
                ' is 0 and Mid starts at 1, so a plain "12" also gives 12. Non-numeric text gives
                ' 0.
                StrInsert = StrInsert & Val(Trim(Mid(cboBranchName.SelectedValue, InStr(Trim(cboBranchName.SelectedValue), "`") + 1))) & ","

                StrColumn = StrColumn + "Active,"
                ' Stores only the first letter of the active choice: YES becomes Y and NO becomes
                ' N.
                StrInsert = StrInsert + "'" + UCase(Mid(Trim(CboActive.Text), 1, 1)) + "',"

                StrColumn = StrColumn + "upstaff,"
                StrInsert = StrInsert + "'" + UCase(Trim(frmSKSUNMAIN.LBLUSERNAME.Text)) + "',"

                StrColumn = StrColumn + "updated,"
                StrInsert = StrInsert + "'" + Now.ToString("dd/MMM/yyyy") + "',"

                StrColumn = StrColumn + "uptime"
                ' Time is built without zero padding, e.g. 9:05:03 is written as 9:5:3.
                StrInsert = StrInsert + "'" & Now.Hour() & ":" & Now.Minute() & ":" & Now.Second & "'"


                ' Any failure from here jumps to L1. On success execution also falls through to
                ' L1, where an empty Err.Description selects the commit path.
                On Error GoTo L1
                Dim Con As SqlClient.SqlConnection
                Dim Trans As SqlClient.SqlTransaction
                Dim Myread As SqlClient.SqlDataReader
                Dim Mycmd As SqlClient.SqlCommand
                Con = New SqlClient.SqlConnection(MainStr)
                Con.Open()
                ' The same command object is reused for the insert, so its reader is closed before
                ' the transaction starts. A connection cannot run another command while a reader
                ' is open on it.
                Mycmd = New SqlClient.SqlCommand("Select * from sysobjects", Con)
                Myread = Mycmd.ExecuteReader()
                If Myread.IsClosed = False Then Myread.Close()
                ' The insert is enlisted in this transaction, which is committed at L1 only if no
                ' error was recorded.
                Trans = Con.BeginTransaction()
                Mycmd.Transaction = Trans
                Mycmd.CommandText = "insert into CashCounter(" + StrColumn + ") values (" + StrInsert + ")"
                Mycmd.ExecuteNonQuery()

L1:
                If Trim(Err.Description) <> "" Then
                    MsgBox(Err.Description)
                    If Trans IsNot Nothing Then Trans.Rollback()
                    If Con IsNot Nothing Then Con.Close()
                    Exit Sub
                Else
                    Trans.Commit()
                    Con.Close()
                    MsgBox("Saved", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, "S.Solsatro")
                    CmdAdd.Focus()
                    Exit Sub
                End If


            End If

            ' Edit path. The row being changed is located by lblCashCounterCode, which was filled
            ' when the grid row was picked. The code itself is never part of the SET list.
            If EntMode = 2 Then
                Dim mycmdBuilder As New SqlClient.SqlCommandBuilder()
                Dim myDataAdapter As New SqlClient.SqlDataAdapter()
                Dim MyTable As New DataTable()
                Dim cn As New SqlClient.SqlConnection()
                ' The branch list comes from the head office database, but the update below runs
                ' on the MainStr connection.
                cn.ConnectionString = HeadMainStr
                cn.Open()
                Dim Str As String = ""
                MyTable = New DataTable()
                myDataAdapter = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", cn)
                mycmdBuilder = New SqlClient.SqlCommandBuilder(myDataAdapter)
                myDataAdapter.Fill(MyTable)
                cn.Close()
                ' For each branch with a nonzero code, a clause that blanks that branch's BR
                ' column is added. For example, branch codes 0, 3 and 7 give "BR3='',BR7=''," and
                ' branch 0 is skipped.
                For R = 0 To MyTable.Rows.Count - 1
                    If Val(MyTable.Rows(R)("BranchCode") & "") <> 0 Then
                        Str = Str + "BR" & Val(MyTable.Rows(R)("BranchCode") & "") & "=''" & ","
                    End If
                Next
                StrColumn = "update CashCounter set CashCounter="
                StrColumn = StrColumn + "'" + UCase(Trim(TxtCashcounterName.Text)).Replace("'", "''") + "',"

                ' Transfered and the per-branch BR columns are cleared on every edit. They are
                ' reset together with the changed values so the edited row is picked up again for
                ' transfer.
                StrColumn = StrColumn + "Transfered=''," 
                StrColumn = StrColumn + Str

                StrColumn = StrColumn + "BranchCode="
                ' Same backtick parsing of the branch value as in the insert path.
                StrColumn = StrColumn & Val(Trim(Mid(cboBranchName.SelectedValue, InStr(Trim(cboBranchName.SelectedValue), "`") + 1))) & ","


                StrColumn = StrColumn + "Node_Id='"
                StrColumn = StrColumn + UCase(Trim(TxtNodeid.Text)).Replace("'", "''") & "',"

                StrColumn = StrColumn + "Active="
                StrColumn = StrColumn + "'" + UCase(Mid(Trim(CboActive.Text), 1, 1)) + "',"

                StrColumn = StrColumn + "updated="
                StrColumn = StrColumn + "'" + Now.ToString("dd/MMM/yyyy") + "',"

                StrColumn = StrColumn + "uptime="
                StrColumn = StrColumn + "'" & Now.Hour() & ":" & Now.Minute() & ":" & Now.Second & "',"

                StrColumn = StrColumn + "upstaff="
                ' upstaff is the last SET item and has no trailing comma, because the WHERE clause
                ' is appended after it.
                StrColumn = StrColumn + "'" + UCase(Trim(frmSKSUNMAIN.LBLUSERNAME.Text)) + "'"
                'Toset Downloadflag 
                On Error GoTo L0
                Dim Con As SqlClient.SqlConnection
                Dim Trans As SqlClient.SqlTransaction
                Dim Myread As SqlClient.SqlDataReader
                Dim Mycmd As SqlClient.SqlCommand
                Con = New SqlClient.SqlConnection(MainStr)
                Con.Open()
                Mycmd = New SqlClient.SqlCommand("Select * from sysobjects", Con)
                Myread = Mycmd.ExecuteReader()
                If Myread.IsClosed = False Then Myread.Close()
                Trans = Con.BeginTransaction()
                Mycmd.Transaction = Trans
                ' The key comes from lblCashCounterCode rather than the text box, so the update
                ' always targets the row that was loaded from the grid.
                StrColumn = StrColumn + " where CashCounterCode='" + Trim(lblCashCounterCode.Text).Replace("'", "''") + "' "
                Mycmd.CommandText = StrColumn
                Mycmd.ExecuteNonQuery()
' Both labels sit on the error-or-success check. As in the add path, the result depends on whether
' Err.Description is empty.
L0:
1:
                If Trim(Err.Description) <> "" Then
                    MsgBox(Err.Description)
                    If Trans IsNot Nothing Then Trans.Rollback()
                    If Con IsNot Nothing Then Con.Close()
                    Exit Sub
                Else
                    Trans.Commit()
                    Con.Close()
                    MsgBox("Edit Sucessfully", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, "S.Solsatro")
                    CmdAdd.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub frmCashCounter_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Size, position and key preview are reapplied every time the form is activated, not only
        ' on load.
        Me.Width = 1020
        Me.Height = 685
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
    End Sub

    Private Sub frmCashCounter_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub

    ''' <summary>
    ''' Opens the head office connection first. If that fails, loading stops before the defaults,
    ''' the branch list and the licence timer are set up.
    ''' </summary>
    Private Sub frmCashCounter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 1020
        Me.Height = 685
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True

        HoConChk()
        If HoCon = False Then MsgBox("Head Office Not Set") : Exit Sub
        TxtNodeid.Text = Node_Id
        With CboActive
            .Items.Clear()
            .Items.Add("YES")
            .Items.Add("NO")
            ' The active choice defaults to YES.
            .Text = .Items(0)
        End With

        ' Branch list rules. For a fixed set of company codes, the list is limited to the codes in
        ' the MULTYBRANCHCODE parameter, or to DefaultBranch when that parameter is blank. A
        ' non-head-office install gets only the branch whose compcode matches. Head office gets
        ' every branch not marked N. The same choice is repeated in emp and in the F1 handler.
        If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR18" Then
            cboBranchName = FillComboBoxSet1(cboBranchName, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "", 1)
        ElseIf HeadOffice = False Then
            cboBranchName = FillComboBoxSet1(cboBranchName, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' and branchcode=(select BranchCode from Branch where compcode='" & Trim(compcode) & "')", MainCon, "", 1)
        Else
            cboBranchName = FillComboBoxSet1(cboBranchName, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", MainCon, "", 1)
        End If

        ' Starts the licence date check in SkTimer_Tick.
        SkTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' Starts a new record: sets add mode and clears the fields.
    ''' </summary>
    Private Sub CmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        EntMode = 1
        emp()
    End Sub

    ''' <summary>
    ''' Resets the entry fields for a new counter. It restores the node id from the global Node_Id
    ''' and reloads the branch list with the same company rules used on load.
    ''' </summary>
    Private Sub emp()
        TxtCashCounterCode.Text = ""
        TxtCashcounterName.Text = ""

        TxtNodeid.Text = Trim(Node_Id)
        If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR18" Then
            cboBranchName = FillComboBoxSet1(cboBranchName, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "", 1)
        ElseIf HeadOffice = False Then
            cboBranchName = FillComboBoxSet1(cboBranchName, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' and branchcode=(select BranchCode from Branch where compcode='" & Trim(compcode) & "')", MainCon, "", 1)
        Else
            cboBranchName = FillComboBoxSet1(cboBranchName, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", MainCon, "", 1)
        End If

        TxtCashcounterName.Focus()
    End Sub

    Private Sub TxtCashcounterName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCashcounterName.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter on the name checks the name against the local database. In add mode an existing name
    ''' blocks moving on. In edit mode the lookup still runs but its result is ignored, because And
    ''' evaluates both operands.
    ''' </summary>
    Private Sub TxtCashcounterName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCashcounterName.KeyDown
        Dim myread As SqlClient.SqlDataReader
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtCashcounterName.Text) <> "" Then
                myread = SKDATA("select * from CashCounter where CashCounter='" + Trim(TxtCashcounterName.Text).Replace("'", "''") + "'", MainCon)
                If myread.Read() = True And EntMode = 1 Then
                    MsgBox("This CashCounerName Already Exist")
                    TxtCashcounterName.Focus()
                    Exit Sub
                End If
                ' Moves to the branch combo and sends F4 to open its drop-down list.
                cboBranchName.Focus() : SendKeys.Send("{f4}")

            Else
                MsgBox("Invalid CashCounterName")
                TxtCashcounterName.Focus()
                Exit Sub

            End If
        End If

    End Sub


    Private Sub TxtCashcounterName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCashcounterName.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtCashcounterName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCashcounterName.TextChanged

    End Sub


    Private Sub TxtCashCounterCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCashCounterCode.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter on the code is the final step of entry. In add mode the code must be at least 5
    ''' characters and both the code and the node id must be unused in the head office table; only
    ''' then is save called.
    ''' </summary>
    Private Sub TxtCashCounterCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCashCounterCode.KeyDown
        Dim myread As SqlClient.SqlDataReader
        If e.KeyCode = Keys.Enter Then
            ' Length is checked only when adding, e.g. "AB12" (4 characters) is refused while
            ' editing skips the check.
            If EntMode = 1 And Len(Trim(TxtCashCounterCode.Text)) < 5 Then
                MsgBox("Cashcounter Code Must 5 Letters")
                TxtCashCounterCode.Focus()
                Exit Sub
            End If

            myread = SKDATA("select * from CashCounter where CashCounterCode='" + Trim(TxtCashCounterCode.Text).Replace("'", "''") + "'", HeadMainCon)
            If myread.Read() = True And EntMode = 1 Then
                MsgBox("This CashCounterCode Already Exist")
                TxtCashCounterCode.Focus()
                Exit Sub
            End If

            ' A node id may belong to only one cash counter at head office, but that rule is
            ' enforced only when adding.
            myread = SKDATA("select * from CashCounter where node_id='" + Trim(TxtNodeid.Text).Replace("'", "''") + "'", HeadMainCon)
            If myread.Read() = True And EntMode = 1 Then
                MsgBox("This Node_ID Already Exist")
                TxtCashCounterCode.Focus()
                Exit Sub
            End If
            save()

        End If
    End Sub

    Private Sub TxtCashCounterCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCashCounterCode.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtCashCounterCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCashCounterCode.TextChanged

    End Sub

    Private Sub cboBranchName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranchName.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter checks that the chosen branch exists and moves on to the active field. F1 reloads the
    ''' list with the normal company rules. Alt+1 on either the top-row or keypad digit loads every
    ''' active branch, with no company restriction.
    ''' </summary>
    Private Sub cboBranchName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBranchName.KeyDown
        Dim myread As SqlClient.SqlDataReader
        If e.KeyCode = Keys.Enter Then
            ' Uses the same backtick parsing as save; an unparsable value becomes code 0, which
            ' normally matches no branch.
            myread = SKDATA("select * from Branch where BranchCode=" & Val(Trim(Mid(cboBranchName.SelectedValue, InStr(Trim(cboBranchName.SelectedValue), "`") + 1))), MainCon)
            If myread.Read() = True Then
                CboActive.Focus()
            Else
                MsgBox("This CashCounterCode Not Exist")
                cboBranchName.Focus()
            End If

        ElseIf e.KeyCode = Keys.F1 Then

            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR18" Then
                cboBranchName = FillComboBoxSet1(cboBranchName, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "", 1)
            ElseIf HeadOffice = False Then
                cboBranchName = FillComboBoxSet1(cboBranchName, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' and branchcode=(select BranchCode from Branch where compcode='" & Trim(compcode) & "')", MainCon, "", 1)
            Else
                cboBranchName = FillComboBoxSet1(cboBranchName, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", MainCon, "", 1)
            End If

        ElseIf (e.KeyCode = Keys.D1 AndAlso e.Modifiers = Keys.Alt) Or (e.KeyCode = Keys.NumPad1 AndAlso e.Modifiers = Keys.Alt) Then

            cboBranchName = FillComboBoxSet1(cboBranchName, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", MainCon, "", 1)


        End If

    End Sub

    Private Sub cboBranchName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranchName.Leave
        BackColorSk(sender, 0)

    End Sub

    Private Sub cboBranchName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranchName.SelectedIndexChanged

    End Sub

    Private Sub CboActive_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboActive.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Active is followed by the code field, whose Enter key triggers save.
    ''' </summary>
    Private Sub CboActive_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboActive.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtCashCounterCode.Focus()
        End If
    End Sub

    Private Sub CboActive_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboActive.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboActive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboActive.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Keys on the counter grid. Escape leaves for add mode, Enter loads the current row for
    ''' editing, and F3 saves the row's edited counter values after a password prompt.
    ''' </summary>
    Private Sub DataProduct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataProduct.KeyDown
        Dim R As Integer
        Dim TransOpen As Boolean = False

        If e.KeyCode = Keys.Escape Then
            EntMode = 1
            DataProduct.Visible = False
        ElseIf e.KeyCode = Keys.Enter Then
            With DataProduct
                ' The cell positions used here follow the column order that CASHCOUNTER creates: 0
                ' Rno, 1 CashCounter, 2 CashCountercode, 3 BranchCode, 4 Active. Node_Id is read
                ' by name instead.
                R = .CurrentRow.Index
                ' The branch list is narrowed to the row's own branch, so the combo shows the
                ' saved branch selected.
                cboBranchName = FillComboBoxSet1(cboBranchName, "select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode=" & Val(Trim(.Item(3, R).Value) & "") & " order by Branch", MainCon, "", 1)
                TxtCashCounterCode.Text = Trim(.Item(2, R).Value)
                TxtCashcounterName.Text = Trim(.Item(1, R).Value)
                TxtNodeid.Text = Trim(.Item("Node_Id", R).Value)

                ' The key for the UPDATE is kept in the label, so that later changes to the code
                ' text box do not change which row is updated.
                lblCashCounterCode.Text = Trim(TxtCashCounterCode.Text)


                ' Starts at YES and switches to NO only when the stored flag is exactly N.
                CboActive.Text = CboActive.Items(0)
                If Trim(.Item(4, R).Value) = "N" Then
                    CboActive.Text = CboActive.Items(1)
                End If

                .Visible = False
                ' Switching to mode 2 makes save take its update path.
                EntMode = 2
                TxtCashcounterName.Focus()
            End With
        ElseIf e.KeyCode = Keys.F3 Then
            MsgReturn = ""
            MsgMessage = "Enter Password"
            MsgTitle = "S.Solsatro"
            FrmMsgBox.TxtInput.PasswordChar = "*"
            FrmMsgBox.TxtInput.Text = ""
            MsgShow = "3"
            FrmMsgBox.ShowDialog()
            FrmMsgBox.TxtInput.PasswordChar = ""

            ' The counter write-back runs only when the prompt returns a fixed string; any other
            ' input does nothing.
            If UCase(Trim(MsgReturn)) = "YOUR_RESET_PASSWORD" Then
                With DataProduct

                    R = .CurrentRow.Index

                    ' Uses the ADO connection rather than SqlClient. TransOpen records whether
                    ' BeginTrans succeeded, so the error path rolls back only a transaction that
                    ' was actually started.
                    On Error GoTo L0
                    ConSet.ADOMainCon.BeginTrans()
                    TransOpen = True

                    ' Copies the current grid row's document counters back to the table for the
                    ' row with matching Node_Id and CashCounterCode. Blank or non-numeric cells
                    ' become 0 through Val.
                    ConSet.ADOMainCon.Execute("Update Cashcounter set SuperMarketSalNo=" & Val(Trim(.Item("SuperMarketSalNo", R).Value & "")) & ",DPurRecNo=" & Val(Trim(.Item("DPurRecNo", R).Value & "")) & ",PaymentNo=" & Val(Trim(.Item("PaymentNo", R).Value & "")) & ",outStandReceiptNo=" & Val(Trim(.Item("OutStandReceiptNo", R).Value & "")) & ",OutStandIssueNo=" & Val(Trim(.Item("OutStandIssueNo", R).Value & "")) & ",TranNo=" & Val(Trim(.Item("TranNo", R).Value & "")) & ",PointsRecIssNo=" & Val(Trim(.Item("PointsRecIssNo", R).Value & "")) & ",SuperMarketSalRetNo=" & Val(Trim(.Item("SuperMarketSalRetNo", R).Value & "")) & " where Node_ID='" & Trim(.Item("Node_Id", R).Value & "").Replace("'", "''") & "' and CashCounterCode='" & Trim(.Item("CashCountercode", R).Value & "").Replace("'", "''") & "'")
                    ConSet.ADOMainCon.CommitTrans()
                    MsgBox("Finished")
                    ' Exits on success so the error block at L0 is not reached.
                    Exit Sub
L0:
                    MsgBox(Err.Description)
                    If TransOpen Then ConSet.ADOMainCon.RollbackTrans()
                End With

            End If

        End If
    End Sub


    Private Sub TxtNodeid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNodeid.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtNodeid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNodeid.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboBranchName.Focus()
        End If
    End Sub

    Private Sub TxtNodeid_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNodeid.KeyPress
    End Sub
    Private Sub TxtNodeid_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNodeid.Leave
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' Licence check: once the main form's from-date is later than its to-date, the timer stops, a
    ''' message is shown and End terminates the whole application.
    ''' </summary>
    Private Sub SkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkTimer.Tick
        If DateTime.Compare(MainForm.DtpFrDate.Value, MainForm.DtpToDate.Value) > 0 Then
            SkTimer.Enabled = False
            MsgBox("License Expired")
            End
        End If
    End Sub

    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
    End Sub

    Private Sub DataProduct_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataProduct.CellContentClick

    End Sub

    ''' <summary>
    ''' Schema generation is allowed only for a fixed list of company codes. The success message is
    ''' shown unconditionally, because CASHCOUNTER ignores its own errors.
    ''' </summary>
    Private Sub cmdGeneerate_Click(sender As System.Object, e As System.EventArgs) Handles cmdGeneerate.Click
        If UCase(Trim(compcode)) = "GIRIS" Or UCase(Trim(compcode)) = "YERCD" Or UCase(Trim(compcode)) = "SRR50" Or UCase(Trim(compcode)) = "SRR49" Or UCase(Trim(compcode)) = "HEADS" Or UCase(Trim(compcode)) = "SRR01" Or UCase(Trim(compcode)) = "CCCCC" Then
            Call CASHCOUNTER()
            MsgBox("Generate Success")
        End If
    End Sub

    ''' <summary>
    ''' Creates the CashCounter table and adds each column one statement at a time. On Error Resume
    ''' Next skips statements that fail, such as adding a column that already exists, so running it
    ''' again only adds missing columns.
    ''' </summary>
    Private Sub CASHCOUNTER()
        On Error Resume Next
        ' The table is created with only the identity column, and every other column is added by
        ' the ALTER statements that follow.
        ConSet.ADOMainCon.Execute("create table CashCounter (Rno int identity(1,1))")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add Rno int identity(1,1)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add CashCounter varchar(30)")
        ' The code column holds at most 5 characters, which matches the minimum length required
        ' when adding.
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add CashCountercode Varchar(5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add BranchCode int")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add Active varchar(1)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add UpDated smalldatetime")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add UpTime DateTime")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add upStaff varchar(50)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add Node_Id Varchar(4)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add ProjectCode int")

        ' Document number counters. The F3 handler in the grid writes some of these back.
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add SuperMarketEstNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add SuperMarketSalNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add SuperMarketSalRetNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add SuperMarketPurNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add SuperMarketPurRetNo decimal(20,5)")

        ConSet.ADOMainCon.Execute("Alter table CashCounter Add OutStandReceiptNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add OutStandIssueNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add PaymentNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add SuperMarketEstRetNo decimal(20,5)")

        ConSet.ADOMainCon.Execute("Alter table CashCounter Add DPurHoldNo int")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add DPurRecNo int")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add DPurIssNo int")

        ConSet.ADOMainCon.Execute("Alter table CashCounter Add SuperMarketEstOrderNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add SuperMarketOrderNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add SuperMarketDeliveryNoteNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add SuperMarketRejectionINNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add SuperMarketOrdDeliveryNo decimal(20,5)")

        ConSet.ADOMainCon.Execute("Alter table CashCounter Add TranNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add PointsRecIssNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add HotelSalNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add SUPERSCHDISCNO decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add SUPERSCHDISCADJTNO decimal(20,5)")

        ConSet.ADOMainCon.Execute("Alter table CashCounter Add MedicalEstNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add MedicalSalNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add MedicalSalRetNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add MedicalPurNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add MedicalPurRetNo decimal(20,5)")

        ConSet.ADOMainCon.Execute("Alter table CashCounter Add MedicalEstRetNo decimal(20,5)")

        ConSet.ADOMainCon.Execute("Alter table CashCounter Add MedicalEstOrderNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add MedicalOrderNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add MedicalDeliveryNoteNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add MedicalRejectionINNo decimal(20,5)")
        ConSet.ADOMainCon.Execute("Alter table CashCounter Add MedicalOrdDeliveryNo decimal(20,5)")

    End Sub

    ''' <summary>
    ''' Reopens the shared HeadMainCon from HeadMainStr. A State other than 0 means it is not
    ''' closed, so it is closed first before being reopened. HoCon becomes True only after Open
    ''' succeeds; on error a message is shown and HoCon stays False.
    ''' </summary>
    Private Sub HoConChk()
        On Error GoTo L0
        HoCon = False
        If HeadMainCon.State <> 0 Then HeadMainCon.Close()
        HeadMainCon.ConnectionString = HeadMainStr
        HeadMainCon.Open()
        HoCon = True
        Exit Sub
L0:
        MsgBox(Err.Description)
    End Sub
    Private Sub TxtNodeid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtNodeid.TextChanged

    End Sub

End Class
