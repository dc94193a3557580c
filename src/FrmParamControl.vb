' Lets the user browse rows of the ParamControl table in a grid, pick one row with Enter, edit its
' single typed value and write it back with an UPDATE. The grid row's one-letter type code decides
' which of four editors (text, long, date, float) is enabled; it also sets TxtParamType, which the
' save routine later reads to choose the column to update. The search box re-queries by code
' prefix on every keystroke, and the save routine re-runs that search so the grid shows the edit.
' Long values can be picked from a lookup combo of customers or sub-products. F6 on the exit
' button replaces the whole table with the head-office copy inside one transaction, and a timer
' ends the program when the main form's date range is inverted.
Imports System.Data.SqlClient


Public Class FrmParamControl
    ''' <summary>
    ''' Receives the answer of the save confirmation box, which is then compared with vbYes.
    ''' </summary>
    Dim SkCon As String
    ''' <summary>
    ''' StrColumn holds the "Column=value" part of the UPDATE that lblSave_Click builds from
    ''' TxtParamType.
    ''' </summary>
    Dim StrInsert, StrColumn, PStrInsert, PStrColumn As String
    Dim EntMode As Integer
    Dim StrValue As String
    Dim TRANS As SqlTransaction
    Dim MAINS As SqlTransaction
    Dim opercode As Double
    Dim upstaff As String
    ''' <summary>
    ''' Loads every ParamControl row, ordered by name, into the grid. Has no Handles clause; it runs
    ''' through imgView, CmdView and the form's Load. Disabling all editors first means none stays
    ''' enabled for a row that is no longer selected.
    ''' </summary>
    Private Sub lblView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Srcon As New SqlConnection
        Dim SkDs As DataSet
        Dim SKDa As SqlDataAdapter
        Call EnableSet()
        Srcon.ConnectionString = MainStr
        Srcon.Open()
        SKDa = New SqlDataAdapter("Select * from Paramcontrol order by ParamName", Srcon)
        SkDs = New DataSet
        SKDa.Fill(SkDs, "SKParam" & Node_Id)
        Srcon.Close()
        With DataProduct.ColumnHeadersDefaultCellStyle
            .Alignment = DataGridViewContentAlignment.TopLeft
            .BackColor = Color.Yellow
            .ForeColor = Color.Red
            .Font = New Font(.Font.FontFamily, 10, .Font.Style Or FontStyle.Bold, GraphicsUnit.Point)
        End With
        With DataProduct
            .Refresh()
            .DataSource = SkDs.Tables("SKParam" & Node_Id)
            .Refresh()
            ' Widths are set by position, so they apply to the first four columns that Select *
            ' returns in table order, and the table needs at least four columns.
            .Columns(0).Width = 50
            .Columns(1).Width = 150
            .Columns(2).Width = 250
            .Columns(3).Width = 150
            .Focus()
        End With

    End Sub

    ''' <summary>
    ''' Minimizes the form instead of closing it, so the grid and field contents survive until the
    ''' form is activated again.
    ''' </summary>
    Private Sub lblExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()

    End Sub

    Private Sub imgExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgExit.Click
        Call lblExit_Click(lblExit, e)
    End Sub

    Private Sub imgView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgView.Click
        Call lblView_Click(lblView, e)
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then builds a SET clause for the one value column that matches
    ''' TxtParamType. That text is only set by DataProduct_KeyDown. If the type is none of the four
    ''' names, StrColumn is not rebuilt.
    ''' </summary>
    Private Sub lblSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSave.Click

        SkCon = MsgBox("Do You Want Edit Record", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "Lantalor Question?")
        If SkCon = vbYes Then

            If TxtParamType.Text = "TEXT" Then
                StrColumn = "ParamText="
                ' Single quotes are doubled so the value stays one SQL literal, e.g. O'Neil
                ' becomes 'O''Neil'.
                StrColumn = StrColumn & "'" & Replace(Trim(TxtParamText.Text), "'", "''") & "'"
            ElseIf TxtParamType.Text = "LONG" Then
                StrColumn = "ParamLong="
                ' Val reads only the leading number: "12abc" gives 12 and an empty box gives 0.
                ' The result is quoted and left to the server to convert.
                StrColumn = StrColumn & "'" & Val(TxtParamLong.Text) & "'"
            ElseIf TxtParamType.Text = "DATE" Then
                StrColumn = "ParamDate="
                ' The picker value is sent as text with day, abbreviated month name and four-digit
                ' year.
                StrColumn = StrColumn & "'" & Format(DtpParamDate.Value, "dd/MMM/yyyy") & "'"
            ElseIf TxtParamType.Text = "FLOAT" Then
                StrColumn = "ParamDouble="
                StrColumn = StrColumn & "'" & Val(TxtParamDouble.Text) & "'"
            End If
            ' From here, any runtime error jumps to Err1 with its description set.
            On Error GoTo Err1
            ' The row is first looked up by code so a missing code gives "No Record Found" rather
            ' than an update that touches nothing.
            Dim Creader As SqlDataReader = SKDATA("Select * from ParamControl where Paramcode='" & Replace(Trim(TxtParamCode.Text), "'", "''") & "'", conset.MainCon)
            If Creader.Read Then
                Creader = SKDATA("update ParamControl set " & StrColumn & " where ParamCode='" & Replace(Trim(TxtParamCode.Text), "'", "''") & "'", conset.MainCon)
            Else
                MsgBox("No Record Found")
                Exit Sub
            End If
' The success path also falls through to this label. An empty error description means no error
' occurred, so it shows the success message; otherwise it shows the error and stops.
Err1:
            If Trim(Err.Description) <> "" Then
                MsgBox(Err.Description)
                Err.Clear()
                Exit Sub
            Else
                MsgBox("Edit Sucess", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, "LantaLor Message")
                ' Reloads the grid through the current search prefix, so the edited value appears
                ' and the filter is kept.
                Call TxtSearch_TextChanged(TxtSearch, e)
            End If
        End If
    End Sub

    Private Sub imgSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgSave.Click
        Call lblSave_Click(lblSave, e)
    End Sub

    ''' <summary>
    ''' Re-applies the fixed size and top-left position every time the form is activated, including
    ''' after it is restored from the minimized state lblExit_Click leaves it in.
    ''' </summary>
    Private Sub FrmParamControl_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Width = 1020
        Me.Height = 685
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
        conset.StrToolTip.SetToolTip(Me.TxtParamLong, "F1  - Help ")
        conset.StrToolTip.SetToolTip(Me.CboFind, "F1 - Refresh")


    End Sub

    ''' <summary>
    ''' Starts the expiry timer and fills the grid as soon as the form loads.
    ''' </summary>
    Private Sub FrmParamControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Width = 1020
        Me.Height = 685
        SkTimer.Enabled = True
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
        EntMode = 2
        Call lblView_Click(lblView, e)

    End Sub

    Private Sub DtpParamDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpParamDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call lblSave_Click(lblSave, e)
        End If

    End Sub

    Private Sub DtpParamDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpParamDate.ValueChanged

    End Sub

    Private Sub GroupBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Click


    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub


    ''' <summary>
    ''' Makes the form a child of MainForm and shows MainForm. This has to follow
    ''' InitializeComponent, which creates the controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = MainForm
        MainForm.Show()


    End Sub
    ''' <summary>
    ''' Disables all four value editors. Callers then enable at most the one that matches the
    ''' selected row's type.
    ''' </summary>
    Private Sub EnableSet()

        TxtParamDouble.Enabled = False
        TxtParamLong.Enabled = False
        TxtParamText.Enabled = False
        DtpParamDate.Enabled = False

    End Sub

    ''' <summary>
    ''' Enter on a grid row copies that row into the fields and enables only the editor for its
    ''' type.
    ''' </summary>
    Private Sub DataProduct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataProduct.KeyDown
        Dim Select_row As Int32
        If e.KeyCode = Keys.Enter Then
            Call EnableSet()
            With DataProduct
                ' The last grid row is never loaded. With three rows, indexes 0 and 1 are accepted
                ' and 2 is ignored.
                If .CurrentRow.Index < (.RowCount - 1) Then
                    Select_row = .CurrentRow.Index
                    ' Clears every field and resets the picker to today, so no value from the
                    ' previously chosen row remains.
                    TxtParamCode.Text = "" : TxtParamName.Text = "" : TxtParamType.Text = "" : TxtParamText.Text = "" : TxtParamLong.Text = "" : TxtParamDouble.Text = "" : DtpParamDate.Value = Format(Now.ToString("dd/MMM/yyyy"), "")
                    TxtParamCode.Text = .Item("ParamCode", Select_row).Value
                    TxtParamName.Text = .Item("ParamName", Select_row).Value
                    ' Maps the codes T, L, D and F to TEXT, LONG, DATE and FLOAT, the names
                    ' lblSave_Click tests. Appending "" turns a database null into an empty
                    ' string.
                    If Trim(.Item("ParamType", Select_row).Value) = "T" Then
                        TxtParamType.Text = "TEXT"
                        TxtParamText.Text = .Item("ParamText", Select_row).Value & ""
                        TxtParamText.Enabled = True
                        TxtParamText.Focus()
                    ElseIf Trim(.Item("ParamType", Select_row).Value) = "L" Then
                        TxtParamType.Text = "LONG"
                        TxtParamLong.Text = .Item("ParamLong", Select_row).Value & ""
                        TxtParamLong.Enabled = True
                        TxtParamLong.Focus()
                    ElseIf Trim(.Item("ParamType", Select_row).Value) = "D" Then
                        TxtParamType.Text = "DATE"
                        ' TxtParamText is used only to test whether ParamDate has a value, and is
                        ' cleared again. When the date is null, the picker keeps today's date.
                        TxtParamText.Text = .Item("ParamDate", Select_row).Value & ""
                        If Trim(TxtParamText.Text) <> "" Then DtpParamDate.Value = Format((.Item("ParamDate", Select_row).Value), "dd/MMM/yyyy")
                        TxtParamText.Text = ""
                        DtpParamDate.Enabled = True
                        DtpParamDate.Focus()
                    ElseIf Trim(.Item("ParamType", Select_row).Value) = "F" Then
                        TxtParamType.Text = "FLOAT"
                        TxtParamDouble.Text = .Item("ParamDouble", Select_row).Value & ""
                        TxtParamDouble.Enabled = True
                        TxtParamDouble.Focus()
                    End If
                End If
            End With
        End If

    End Sub

    Private Sub TxtParamDouble_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtParamDouble.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub TxtParamDouble_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtParamDouble.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call lblSave_Click(lblSave, e)
        End If

    End Sub

    Private Sub TxtParamLong_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtParamLong.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub TxtParamLong_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtParamLong.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call lblSave_Click(lblSave, e)
        ElseIf e.KeyCode = Keys.F1 Then
            PanelFind.Visible = True
            CboFind.Enabled = True
            PanelFind.Top = 12 : PanelFind.Left = 297
            ' This one parameter code lists active sub-products. Other codes list customers not
            ' flagged 'Y', and that list loads only while the combo is still empty.
            If Trim(TxtParamCode.Text) = "CUSTBILLOFFERITEMCODE" Then
                CboFind = FillComboBox(CboFind, "select SubProName Name,Subcode Code from SubProduct where isnull(Active,'')<>'N' order by SubProname", MainCon, "")
            Else
                If CboFind.Items.Count <= 0 Then CboFind = FillComboBox(CboFind, "select CusName Name,Cuscode Code from Customer where isnull(de,'')<>'Y' order by cusname", MainCon, "")
            End If


            CboFind.Focus()
        End If

    End Sub

    Private Sub CboFind_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboFind.Enter
        Call BackColorSk(sender, 1)
        ' Sending F4 opens the combo's drop-down as soon as it gets focus.
        SendKeys.Send("{f4}")
    End Sub

    Private Sub CboFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboFind.KeyDown
        If e.KeyCode = Keys.Escape Then
            CboFind.Enabled = False
            PanelFind.Visible = False
            TxtParamLong.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Takes the number after the first backtick, e.g. "Name`123" gives 123. Without a
            ' backtick, InStr returns 0, so Val reads the whole text from its start.
            TxtParamLong.Text = Val(Mid(CboFind.Text, (InStr(CboFind.Text, "`")) + 1))
            CboFind.Enabled = False
            PanelFind.Visible = False
            TxtParamLong.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 inside the combo reloads the customer list.
            CboFind = FillComboBox(CboFind, "select CusName Name,Cuscode Code from Customer where isnull(de,'')<>'Y' order by cusname", MainCon, "")
        End If

    End Sub

    Private Sub TxtParamText_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtParamText.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub TxtParamText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtParamText.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Text longer than 150 characters after trimming is refused here. The same limit is
            ' checked again on Leave.
            If Len(Trim(TxtParamText.Text)) > 150 Then
                MsgBox("150 LETTERS ONLY")
            Else
                Call lblSave_Click(lblSave, e)
            End If

        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Call lblExit_Click(lblExit, e)

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Call lblSave_Click(lblSave, e)
    End Sub

    Private Sub CmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdView.Click
        Call lblView_Click(lblView, e)

    End Sub

    Private Sub DataProduct_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataProduct.CellContentClick

    End Sub

    Private Sub TxtParamText_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtParamText.Leave
        BackColorSk(sender, 0)
        If Len(Trim(TxtParamText.Text)) > 150 Then
            MsgBox("150 LETTERS ONLY")
            ' Puts focus back so the user must shorten the text before moving on.
            TxtParamText.Focus()
        End If

    End Sub

    Private Sub TxtSearch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSearch.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub TxtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter or Down moves focus from the search box into the grid.
            DataProduct.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            DataProduct.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Sets BackColor late-bound on any control passed in: Pattern 1 gives aqua for a focused
    ''' field, and any other value gives white. This needs Option Strict Off.
    ''' </summary>
    Public Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.backcolor = (System.Drawing.Color.Aqua)
        Else
            Str.backcolor = (System.Drawing.Color.White)
        End If

    End Sub

    Private Sub TxtSearch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSearch.Leave
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' Re-queries on each change with a parameterized prefix match on ParamCode. An empty search
    ''' box matches every row. The grid is not focused here, so typing continues in the box.
    ''' </summary>
    Private Sub TxtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSearch.TextChanged
        Dim Srcon As New SqlConnection
        Dim SkDs As DataSet
        Dim SKDa As SqlDataAdapter
        Call EnableSet()
        Srcon.ConnectionString = MainStr
        Srcon.Open()
        SKDa = New SqlDataAdapter("Select * from Paramcontrol where ParamCode like @ParamCode + '%' order by ParamName", Srcon)
        SKDa.SelectCommand.Parameters.AddWithValue("@ParamCode", TxtSearch.Text)
        SkDs = New DataSet
        SKDa.Fill(SkDs, "SKParam" & Node_Id)
        Srcon.Close()
        With DataProduct.ColumnHeadersDefaultCellStyle
            .Alignment = DataGridViewContentAlignment.TopLeft
            .BackColor = Color.Yellow
            .ForeColor = Color.Red
            .Font = New Font(.Font.FontFamily, 10, .Font.Style Or FontStyle.Bold, GraphicsUnit.Point)
        End With
        With DataProduct
            .Refresh()
            .DataSource = SkDs.Tables("SKParam" & Node_Id)
            .Refresh()
            .Columns(0).Width = 50
            .Columns(1).Width = 150
            .Columns(2).Width = 250
            .Columns(3).Width = 150
        End With

    End Sub

    Private Sub CboFind_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboFind.Leave
        BackColorSk(sender, 0)


    End Sub

    Private Sub TxtParamCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtParamCode.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub TxtParamCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtParamCode.Leave
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub TxtParamDouble_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtParamDouble.Leave
        Call BackColorSk(sender, 0)

    End Sub

    Private Sub TxtParamLong_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtParamLong.Leave
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub TxtParamName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtParamName.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub TxtParamName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtParamName.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub TxtParamLong_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtParamLong.TextChanged

    End Sub


    ''' <summary>
    ''' When the main form's from date is later than its to date, the timer stops, shows the message
    ''' and ends the whole process with End.
    ''' </summary>
    Private Sub SkTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SkTimer.Tick
        If MainForm.DtpFrDate.Value > MainForm.DtpToDate.Value Then
            SkTimer.Enabled = False
            MsgBox("License Expired")
            End
        End If

    End Sub

    Private Sub cmdExit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click

    End Sub

    Private Sub cmdExit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdExit.KeyDown

        ' F6 on the exit button, after confirmation, replaces the local ParamControl rows with the
        ' head-office rows. It is refused when HeadOffice is set.
        If e.KeyCode = Keys.F6 Then
            If MsgBox("Confirm DownLoad", vbYesNo, "S.Solsatro") = vbYes Then
                If HeadOffice Then MsgBox("Import Not Allowed in Head Office") : Exit Sub

                Dim Selcomm As String
                Dim Tst As ADODB.Connection
                Dim StrX As ADODB.Connection
                Dim Rs_lic8 As ADODB.Recordset
                Dim Sdtrans, Sdtrans1 As ADODB.Connection
                Dim FromDate As String = ""
                Dim InTrans As Boolean = False
                Dim ErrText As String = ""
                Tst = New ADODB.Connection
                StrX = New ADODB.Connection
                Sdtrans = New ADODB.Connection
                Sdtrans1 = New ADODB.Connection
                Rs_lic8 = New ADODB.Recordset
                On Error GoTo ErrHand
                ' ErrHand rolls back only when BeginTrans has run on Sdtrans1, and closes
                ' both connections in every case.
                If Tst.State <> ADODB.ObjectStateEnum.adStateClosed Then Tst.Close()
                ' Tst points at the head-office database and Sdtrans1 at the local one. Only
                ' Sdtrans1 runs the transaction.
                Tst = conset.SKADODBConnection(conset.HeadMainDB, Trim(conset.HOServer))
                If Sdtrans1.State <> ADODB.ObjectStateEnum.adStateClosed Then Sdtrans1.Close()
                Sdtrans1 = conset.SKADODBConnection(MAINDB, server)
                Tst.CommandTimeout = 320 : Sdtrans1.CommandTimeout = 320
                ' The same column list is used for the INSERT and for the SELECT, so source and
                ' target columns line up by position.
                Selcomm = FetchColADODB("ParamControl", "", MAINDB, server, 1)

                Sdtrans1.BeginTrans()
                InTrans = True
                ' Existing rows are marked 'X', copies are inserted from the head-office server's
                ' ParamControl, and then the marked rows are deleted. All three steps run in one
                ' transaction, so a failure rolls back and leaves the local rows as they were.
                Sdtrans1.Execute("Update ParamControl set Lok='X' ")
                Sdtrans1.Execute("Insert Into ParamControl (" & Selcomm & ") Select " & Selcomm & " From [" & conset.HOServer & "]." & Tst.DefaultDatabase & ".Dbo.ParamControl ")
                Sdtrans1.Execute("Delete from ParamControl where Lok='X' ")

                Sdtrans1.CommitTrans()
                InTrans = False
                MsgBox("Finished")
                Tst.Close() : Sdtrans1.Close()
                Exit Sub
ErrHand:
                ' The error text is saved before the rollback and close calls, which could replace
                ' Err.
                ErrText = Err.Description
                If InTrans Then Sdtrans1.RollbackTrans()
                If Tst.State <> ADODB.ObjectStateEnum.adStateClosed Then Tst.Close()
                If Sdtrans1.State <> ADODB.ObjectStateEnum.adStateClosed Then Sdtrans1.Close()
                MsgBox(ErrText)
            End If
        End If

    End Sub
End Class
