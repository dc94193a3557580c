' Code-behind for an account-head master form. It lays out and relabels the form, clears the entry
' fields and the family list, and sets the shared mode flags ad and adfun to 1, 2, 3 or 4 for add,
' edit, delete and view. Add and View share allp, which calls empt, so both start from the same
' blank state. Delete marks the current record as deleted in two tables at once, inside one
' transaction.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Partial Public Class FrmAcHeadMaster
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' WithEvents lets the handlers in this class attach to these controls through Handles clauses.
	''' </summary>
	Public WithEvents TxtOpening As System.Windows.Forms.TextBox
	Public WithEvents Label33 As System.Windows.Forms.Label
	Public WithEvents CboState As System.Windows.Forms.ComboBox
	Public WithEvents Label34 As System.Windows.Forms.Label
	Public WithEvents TxtSealSearch As System.Windows.Forms.TextBox
	Public WithEvents Label35 As System.Windows.Forms.Label
	Public WithEvents TxtCreditAmtLimit As System.Windows.Forms.TextBox
	Public WithEvents Label37 As System.Windows.Forms.Label
	Public WithEvents Label38 As System.Windows.Forms.Label
	Public WithEvents TxtTamilName As System.Windows.Forms.TextBox
	Public WithEvents TxtAreaOrder As System.Windows.Forms.TextBox
	Public WithEvents Label39 As System.Windows.Forms.Label
#End Region 
	
	''' <summary>
	''' Runs each time the form is activated, so the size, the top-left position and the
	''' product-specific labels are reapplied every time.
	''' </summary>
	Private Sub FrmAcHeadMaster_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		Me.Width = 1020
        Me.Height = 685
        Me.Left = 0
        Me.Top = 0
        ' KeyPreview routes keystrokes to the form before the focused control sees them.
        Me.KeyPreview = True
        ' With the "EC" product, three captions are relabelled and the purity and dealer-seal
        ' controls are hidden. Any other value restores the default captions and shows them.
        If strProduct = "EC" Then
            LblPhone.Text = "CONTACT NO"
            LblCellNo.Text = "EC NO"
            Label7.Text = "DSE NAME"
            TxtPurity.Visible = False
            TxtDealerSeal.Visible = False
            LblDealearSeal.Visible = False
            Label5.Visible = False
        Else
            LblPhone.Text = "PHONE"
            LblCellNo.Text = "CELL NO"
            Label7.Text = "AGENT NAME"
            TxtPurity.Visible = True
            TxtDealerSeal.Visible = True
            LblDealearSeal.Visible = True
            Label5.Visible = True
        End If

	End Sub
    Private Sub CboSalutation_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboSalutation.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub CboSalutation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboSalutation.KeyDown
        ' Key code 13 is Enter, so Enter in the salutation box moves the cursor to the name box.
        If e.KeyCode = 13 Then
            TxtName.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Clears the entry fields. It also rebuilds the opening-type list as CREDIT and DEBIT and
    ''' selects CREDIT, so a blank form always starts with a credit opening.
    ''' </summary>
    Private Sub empt()
        TxtOpening.Text = ""
        With CboOpeningType
            .Items.Clear()
            .Items.Add("CREDIT")
            .Items.Add("DEBIT")
            .Text = .Items(0)
        End With
        CboSubGroup.Text = ""
        CboArea.Text = ""
        CboCity.Text = ""
        CboState.Text = ""
        CboAreaMaster.Text = ""
        TxtAreaOrder.Text = ""
        CboCategory.Text = ""
        TxtTnGstNo.Text = ""
        TxtPurity.Text = ""
        TxtLicenseName1.Text = ""
        TxtLicenseName2.Text = ""
        TxtLicenseNo1.Text = ""
        TxtLicenseNo2.Text = ""
        TxtLicenseNo3.Text = ""
        TxtLicenseNo4.Text = ""
        TxtLicenseNo5.Text = ""
        TxtLicenseNo6.Text = ""
        CboLocal.Text = ""
        TxtName.Text = Nothing
        CboSubLedger.Text = ""
        CboSalutation.Text = Nothing
        TxtCo.Text = Nothing
        TxtTamilName.Text = Nothing
        TxtDoorNo.Text = Nothing
        TxtAddress1.Text = Nothing
        TxtAddress2.Text = Nothing
        TxtAddress3.Text = Nothing
        TxtPincode.Text = Nothing
        TxtPhone.Text = Nothing
        TxtCellNo.Text = Nothing
        TxtContactNo.Text = ""
        TxtContactPerson.Text = ""
        TxtEmail.Text = Nothing
        TxtPanNo.Text = ""
        TxtTinNo.Text = ""
        TxtIFSCCode.Text = ""
        TxtBankAcNo.Text = ""
        CboBank.Text = ""
        TxtDealerSeal.Text = ""
        TxtServiceTaxNo.Text = ""
        TxtCSTNo.Text = ""

    End Sub
    ''' <summary>
    ''' TxtCreditDays and TxtCreditAmtLimit are cleared here rather than in empt, so only Add resets
    ''' them and View leaves them as they were.
    ''' </summary>
    Sub CmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAdd.Click
        ad = 1
        adfun = 1
        g = 1
        TxtCreditDays.Text = ""
        TxtCreditAmtLimit.Text = ""
        allp()
    End Sub
    ''' <summary>
    ''' ListView.Clear removes both the columns and the rows, so the columns are added again on
    ''' every reset. The first column is 1 pixel wide, which keeps the row number out of sight.
    ''' </summary>
    Private Sub allp()
        empt()
        With ChildBirth
            .Clear()
            .Columns.Add("No", 1, HorizontalAlignment.Center)
            .Columns.Add("           Member's Name", 205, HorizontalAlignment.Left)
            .Columns.Add(" BirthDate", 90, HorizontalAlignment.Left)
            .Columns.Add(" Member   ", 90, HorizontalAlignment.Left)
            .Columns.Add(" BloodGroup", 90, HorizontalAlignment.Left)
            .Columns.Add(" Occupation", 90, HorizontalAlignment.Left)
            .Columns.Add("  Wed_Date", 90, HorizontalAlignment.Left)
        End With
        cboAgent.Text = ""
        GBPersonal.Visible = False
        ' CmdView calls this and then moves focus to TxtName, which overrides this focus.
        CboGroup.Focus()
    End Sub
    Private Sub CmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEdit.Click
        adfun = 2
        ad = 2
        CboSalutation.Focus()

    End Sub
    Private Sub CmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDelete.Click
        Dim yn As Integer
        adfun = 3
        ad = 3
        ' The second button is the default, so pressing Enter answers No. MsgBox returns 6 for
        ' Yes.
        yn = MsgBox("DO YOU WANT CONFIRM DELETE", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "QuavaRex Warning Message")
        If yn = 6 Then
            ' Builds a soft-delete SET list: it stamps who deleted the record and when, blanks
            ' Transfered and BckUp, and sets de to 'Y'. The row itself is kept.
            StrColumn = "dedated='" & Now.ToString("dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "Transfered='',BckUp='',"
            ' The time parts are not padded, so 09:05:03 is stored as 9:5:3.
            StrColumn = StrColumn & "detime='" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
            StrColumn = StrColumn & "destaff=" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
            StrColumn = StrColumn & "de='Y'"
            ' Any runtime error from here on jumps to L0, where Err.Description decides whether to
            ' roll back or commit.
            On Error GoTo L0
            Dim MainCon As New System.Data.SqlClient.SqlConnection(MainStr)
            Dim Trancon As New System.Data.SqlClient.SqlConnection(TranStr)
            MainCon.Open()
            Trancon.Open()
            Dim MainCmd As New System.Data.SqlClient.SqlCommand("Select * from sysobjects", MainCon)
            Dim MainRe As SqlDataReader = MainCmd.ExecuteReader
            If MainRe.IsClosed = False Then
                MainRe.Close()
            End If
            Dim TranCmd As New System.Data.SqlClient.SqlCommand("select * from sysobjects", Trancon)
            Dim TranRe As SqlDataReader = TranCmd.ExecuteReader
            If TranRe.IsClosed = False Then
                TranRe.Close()
            End If
            ' Both updates run on Trancon and reach the main database through the MAINDB prefix.
            ' One transaction therefore covers both tables, so either both rows are marked or
            ' neither is. The command must be given the transaction before it runs.
            Dim TranScope As SqlTransaction = Trancon.BeginTransaction
            TranCmd.Transaction = TranScope
            ' Ecuscode picks out the record being deleted in both tables.
            TranCmd.CommandText = "update AcHeadMaster set " & StrColumn & " where cuscode=" & Ecuscode
            TranCmd.ExecuteNonQuery()
            TranCmd.CommandText = "update " & MAINDB & ".Dbo.Customer set " & StrColumn & " where cuscode=" & Ecuscode
            TranCmd.ExecuteNonQuery()
L0:
            ' A blank error description means the updates succeeded and the transaction is
            ' committed. Otherwise the message is shown and the transaction is rolled back if it
            ' was started.
            If Trim(Err.Description) <> "" Then
                MsgBox(Err.Description)

                If Not TranScope Is Nothing Then
                    TranScope.Rollback()
                End If
            Else
                TranScope.Commit()
                MsgBox("Delete Sucess", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "S.Solsatro")

                CmdAdd.Focus()
            End If
            If Not Trancon Is Nothing Then
                Trancon.Dispose()
            End If
            If Not MainCon Is Nothing Then
                MainCon.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Exit minimizes the form instead of closing it and hands the display back to MainForm.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()

    End Sub
    ''' <summary>
    ''' View empties cusflx and LstAlpha, sets mode 4 and resets the form through allp, then puts
    ''' the cursor in the name box.
    ''' </summary>
    Private Sub CmdView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdView.Click
        adfun = 4
        cusflx.Clear()
        LstAlpha.Clear()
        ad = 4
        g = 1
        allp()
        TxtName.Focus()
    End Sub
End Class
