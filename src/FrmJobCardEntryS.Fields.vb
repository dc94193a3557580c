' Drives keyboard entry for a job-card form: customer details, device details and the due date,
' each field handing focus to the next on Enter. Entering a customer code loads that customer's
' contact fields from the Customer table on MainCon. Enter on the due date looks for a matching
' JobWorks row on TranCon, spells the fineness value out as words and then calls SAV. Escape from
' most customer fields goes through TxtPhone_KeyDown. F1 on a combo reloads it with distinct
' earlier values and opens its list. Shared state is EntMode, Ecuscode, the E-prefixed job values
' and FineNess, all set here for SAV and other form code to read.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Partial Public Class FrmJobCardEntryS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter or Tab with a positive code looks the customer up. On a hit it fills the contact
    ''' fields and jumps to the cell number. On a miss it only marks EntMode, and focus still moves
    ''' to TxtCellNo.
    ''' </summary>
    Private Sub TxtCusCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCusCode.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            If Val(TxtCusCode.Text) > 0 Then
                Dim DbRs As SqlClient.SqlDataReader
                ' Val strips the text down to its leading number, so "12abc" is sent as 12 and a
                ' blank or non-numeric code never reaches this query.
                DbRs = SKDATA("select * from Customer where cuscode=" & Val(TxtCusCode.Text) & "", MainCon)
                If DbRs.Read Then
                    ' Appending "" turns a DBNull column into an empty string, so customers with
                    ' missing address parts give blank boxes instead of an error.
                    TxtCo.Text = DbRs.Item("cof") & ""
                    TxtDoorNo.Text = DbRs.Item("doorno") & ""
                    TxtAddress1.Text = DbRs.Item("add1") & ""
                    TxtAddress2.Text = DbRs.Item("add2") & ""
                    TxtAddress3.Text = DbRs.Item("add3") & ""
                    CboArea.Text = DbRs.Item("area") & ""
                    CboCity.Text = DbRs.Item("city") & ""
                    TxtPincode.Text = DbRs.Item("pincode") & ""
                    TxtPhone.Text = DbRs.Item("phone") & ""
                    TxtCellNo.Text = DbRs.Item("cell") & ""
                    TxtPanNo.Text = DbRs.Item("PanNo") & ""
                    Ecuscode = DbRs.Item("cuscode")
                    ' Rewrites the box from the stored code, so a typed "007" is shown as 7 after
                    ' a successful lookup.
                    TxtCusCode.Text = Val(Ecuscode)
                    TxtName.Text = DbRs.Item("cusname") & ""
                    TxtCellNo.Focus()
                    cusflx.Visible = False
                    ' The reader is closed on both the hit and the miss path before leaving. An
                    ' open reader on MainCon would block the next command on that connection
                    ' unless multiple active result sets are enabled.
                    DbRs.Close()
                    Exit Sub
                End If
                DbRs.Close()
            End If
            ' Reached only after a failed lookup or a zero or blank code. A positive code that
            ' matched no customer sets EntMode to 1, while a zero code leaves EntMode unchanged.
            If Val(TxtCusCode.Text) > 0 Then
                EntMode = 1
            End If
            TxtCellNo.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            ' Escape reuses the phone box's Escape logic with the same event args. Focus goes to
            ' TxtCellNo when both numbers are blank, otherwise to the due date.
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub


    Private Sub TxtCusCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCusCode.Leave
        ' Every Enter handler in the form passes 1 to BackColorSk and every Leave handler passes
        ' 0, so any new field should follow the same pairing.
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' TxtCo, TxtDoorNo and TxtAddress1 advance on Enter only. TxtAddress2, TxtAddress3 and
    ''' TxtCusCode also treat Tab as Enter.
    ''' </summary>
    Private Sub TxtCo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtDoorNo.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    Private Sub TxtCo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Leave
        BackColorSk(eventSender, 0)

    End Sub

    Private Sub TxtCo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Enter
        BackColorSk(eventSender, 1)

    End Sub

    Private Sub TxtDoorNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDoorNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtAddress1.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    Private Sub TxtDoorNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Leave
        BackColorSk(eventSender, 0)

    End Sub

    Private Sub TxtDoorNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Enter
        BackColorSk(eventSender, 1)

    End Sub

    Private Sub TxtAddress1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtAddress2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    Private Sub TxtAddress1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Leave
        BackColorSk(eventSender, 0)

    End Sub

    Private Sub TxtAddress1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Enter
        BackColorSk(eventSender, 1)

    End Sub

    Private Sub TxtAddress2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress2.KeyDown
        ' Tab is accepted here alongside Enter. Escape hides cusflx and then takes the shared
        ' phone-based Escape route.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            TxtAddress3.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    Private Sub TxtAddress2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress2.KeyPress

    End Sub

    Private Sub TxtAddress3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress3.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            ' After the last address line the order continues into CboArea, then CboCity,
            ' TxtPincode and TxtCellNo.
            CboArea.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    Private Sub TxtAddress3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress3.KeyPress

    End Sub

    Private Sub TxtAddress2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress2.Leave
        BackColorSk(eventSender, 0)

    End Sub

    Private Sub TxtAddress2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress2.Enter
        BackColorSk(eventSender, 1)

    End Sub

    Private Sub TxtAddress3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress3.Leave
        BackColorSk(eventSender, 0)

    End Sub

    Private Sub TxtAddress3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress3.Enter
        BackColorSk(eventSender, 1)

    End Sub

    Private Sub TxtPincode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPincode.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtCellNo.Focus()
        End If
    End Sub

    Private Sub TxtPincode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPincode.KeyPress
        ' Converts the typed character to its code and back with Asc and Chr, so ordinary digits
        ' and letters pass through unchanged.
        e.KeyChar = Chr(Asc(e.KeyChar))
    End Sub

    Private Sub TxtPincode_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Leave
        BackColorSk(eventSender, 0)

    End Sub

    Private Sub TxtPincode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Enter
        BackColorSk(eventSender, 1)

    End Sub

    ''' <summary>
    ''' Central router for two keys. Enter moves on to the device fields, and Escape is the target
    ''' that the customer fields forward to.
    ''' </summary>
    Private Sub TxtPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPhone.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboBrand.Focus()
            ' Forwarding the same Enter event makes CboBrand_KeyDown move focus again to TxtModel.
            ' One Enter here therefore passes through CboBrand without stopping.
            CboBrand_KeyDown(CboBrand, e)
        Else
            If e.KeyCode = Keys.Escape Then
                ' With no phone and no cell number the user is sent back to the cell box instead
                ' of skipping ahead to the due date.
                If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                    TxtCellNo.Focus()
                    Exit Sub
                End If
                DtpDueDate.Focus()
            End If
        End If
    End Sub

    Private Sub TxtPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPhone.KeyPress

    End Sub

    Private Sub TxtPhone_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Leave
        BackColorSk(eventSender, 0)

    End Sub

    Private Sub TxtPhone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Enter
        BackColorSk(eventSender, 1)

    End Sub

    Private Sub TxtCellNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCellNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtPhone.Focus()
            ' Enter on the cell number chains through TxtPhone_KeyDown and CboBrand_KeyDown. Focus
            ' lands on TxtModel, with TxtPhone and CboBrand each receiving focus briefly on the
            ' way.
            TxtPhone_KeyDown(TxtPhone, e)
        Else
            If e.KeyCode = Keys.Escape Then
                ' Escape here, on the due date and on CboBrand hides GroupBox2 and returns focus
                ' to Msf instead of moving between fields.
                GroupBox2.Visible = False
                Msf.Focus()
            End If
        End If
    End Sub

    Private Sub TxtCellNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCellNo.KeyPress

    End Sub

    Private Sub TxtCellNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Leave
        BackColorSk(eventSender, 0)

    End Sub

    Private Sub TxtCellNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Enter
        BackColorSk(eventSender, 1)

    End Sub

    Private Sub CboArea_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboArea.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboCity.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 rebuilds the list from distinct non-empty areas in Params. The column is aliased
            ' as Name so the Order by can refer to it. The returned combo is assigned back to the
            ' field.
            CboArea = FillComboBoxNormal(CboArea, "Select distinct Area Name from Params where isnull(Area,'')<>'' Order by Name", MainCon, "")
            ' Sends F4 to the focused combo to drop its list open straight after refilling it.
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Leave
        BackColorSk(eventSender, 0)

    End Sub

    Private Sub CboArea_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Enter
        BackColorSk(eventSender, 1)
        ' Entering the combo queues F4 as well, so its list opens on arrival without a key press.
        SendKeys.Send("{f4}")

    End Sub

    Private Sub CboCity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCity.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtPincode.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Same refill-and-open pattern as CboArea, reading distinct non-empty cities from
            ' Params on MainCon.
            CboCity = FillComboBoxNormal(CboCity, "Select distinct City Name from Params where isnull(City,'')<>'' Order by Name", MainCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboCity.KeyPress

    End Sub

    Private Sub CboCity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Leave
        BackColorSk(eventSender, 0)

    End Sub

    Private Sub CboCity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Enter
        BackColorSk(eventSender, 1)
        SendKeys.Send("{f4}")

    End Sub

    Private Sub TxtCo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCo.KeyPress

    End Sub

    Private Sub TxtDoorNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDoorNo.KeyPress

    End Sub

    Private Sub TxtAddress1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress1.KeyPress

    End Sub

    Private Sub TxtPanNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPanNo.Enter

    End Sub

    Private Sub TxtCo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCo.TextChanged

    End Sub

    Private Sub TxtAddress3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAddress3.TextChanged

    End Sub

    Private Sub CboArea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboArea.SelectedIndexChanged

    End Sub

    Private Sub CboArea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboArea.KeyPress

    End Sub

    Private Sub TxtPincode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPincode.TextChanged

    End Sub

    Private Sub TxtCellNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCellNo.TextChanged

    End Sub

    Private Sub TxtPhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPhone.TextChanged

    End Sub

    ''' <summary>
    ''' Enter looks for an existing job card, prepares the fineness words and saves through SAV.
    ''' Escape leaves for Msf.
    ''' </summary>
    Private Sub DtpDueDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpDueDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim DbRs As SqlClient.SqlDataReader
            ' Matches on three values: ImeiNo against Val(TxtSNo.Text) compared as text, BookNo,
            ' and YearControl against YearNo. Because of Val, "00123" is compared as "123". Quotes
            ' in the book and year values are doubled before they are concatenated.
            DbRs = SKDATA("Select * from JobWorks where isnull(ImeiNo,'')='" & Val(TxtSNo.Text) & "' and isnull(BookNo,'')='" & Replace(Trim(TxtBookNo.Text), "'", "''") & "' and isnull(YearControl,'')='" & Replace(Trim(YearNo), "'", "''") & "' ", TranCon)
            ' A match switches EntMode to 2 and records the receipt, reference, job-card and year
            ' values. With no match these keep their previous values.
            If DbRs.Read Then
                EReceiptNo = Val(DbRs.Item("JobCardRecIssNo") & "")
                ERefNo = Val(DbRs.Item("RefNo") & "")
                EBillNo = Trim(DbRs.Item("JobCardno") & "")
                EYearNo = Trim(DbRs.Item("YearControl") & "")
                EntMode = 2
            End If
            DbRs.Close()
            ' Cleared before every save, so a zero fineness leaves FineNess empty for SAV.
            FineNess = ""
            ' A zero, blank or non-numeric fineness skips the spelling entirely, and TxtFiness
            ' then keeps whatever text it already had.
            If Val(TxtFineness.Text) <> 0 Then
                ' Forces two decimals first, so 91.6 becomes "91.60" and spells out as "Nine One
                ' Six Zero", while 5 becomes "5.00" and spells out as "Five Zero Zero".
                TxtFineness.Text = Format(Val(TxtFineness.Text), "0.00")
                TxtFineness.Text = Trim(TxtFineness.Text)
                For ir As Integer = 1 To Len(Trim(TxtFineness.Text))
                    ' The decimal point produces no word. Every other character gets a separating
                    ' space before its digit word when FineNess already has text.
                    If Trim(Mid(Trim(TxtFineness.Text), ir, 1)) = "." Then
                    Else
                        If Trim(FineNess) <> "" Then
                            FineNess = FineNess & " "
                        End If
                        ' Any character whose Val is 0, including a zero digit, adds "Zero".
                        If Val(Mid(Trim(TxtFineness.Text), ir, 1)) = 0 Then
                            FineNess = FineNess & "Zero"
                        ElseIf Val(Mid(Trim(TxtFineness.Text), ir, 1)) = 1 Then
                            FineNess = FineNess & "One"
                        ElseIf Val(Mid(Trim(TxtFineness.Text), ir, 1)) = 2 Then
                            FineNess = FineNess & "Two"
                        ElseIf Val(Mid(Trim(TxtFineness.Text), ir, 1)) = 3 Then
                            FineNess = FineNess & "Three"
                        ElseIf Val(Mid(Trim(TxtFineness.Text), ir, 1)) = 4 Then
                            FineNess = FineNess & "Four"
                        ElseIf Val(Mid(Trim(TxtFineness.Text), ir, 1)) = 5 Then
                            FineNess = FineNess & "Five"
                        ElseIf Val(Mid(Trim(TxtFineness.Text), ir, 1)) = 6 Then
                            FineNess = FineNess & "Six"
                        ElseIf Val(Mid(Trim(TxtFineness.Text), ir, 1)) = 7 Then
                            FineNess = FineNess & "Seven"
                        ElseIf Val(Mid(Trim(TxtFineness.Text), ir, 1)) = 8 Then
                            FineNess = FineNess & "Eight"
                        ElseIf Val(Mid(Trim(TxtFineness.Text), ir, 1)) = 9 Then
                            FineNess = FineNess & "Nine"
                        End If
                    End If
                Next ir
                TxtFiness.Text = FineNess
            End If

            ' SAV runs whether or not a JobWorks row matched. It sees EntMode and the E-prefixed
            ' values as set above or as they were before.
            SAV()
        ElseIf e.KeyCode = Keys.Escape Then
            GroupBox2.Visible = False
            Msf.Focus()
        End If
    End Sub

    Private Sub DtpDueDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtpDueDate.ValueChanged

    End Sub

    Private Sub CboBrand_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBrand.Enter
        BackColorSk(sender, 1)

    End Sub

    Private Sub CboBrand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBrand.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtModel.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Brand suggestions come from JobWorks on TranCon, taken only from rows whose de and
            ' Brand are both non-empty.
            CboBrand = FillComboBoxNormal(CboBrand, "Select distinct Brand Name from JobWorks where isnull(de,'')<>'' and isnull(Brand,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        ElseIf e.KeyCode = Keys.Escape Then
            GroupBox2.Visible = False
            Msf.Focus()
        End If
    End Sub

    Private Sub CboBrand_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboBrand.KeyPress

    End Sub

    Private Sub CboBrand_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBrand.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboModel_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboModel.Enter
        BackColorSk(sender, 1)

    End Sub

    ''' <summary>
    ''' Device fields advance in the order CboModel, CboIMEINo, CboCompalaints, CboRemarks,
    ''' CboStaff, TxtEstAmount, TxtAdvance. F1 in each refills it from the matching JobWorks column
    ''' in the same way.
    ''' </summary>
    Private Sub CboModel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboModel.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboIMEINo.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboModel = FillComboBoxNormal(CboModel, "Select distinct ModelNo Name from JobWorks where isnull(de,'')<>'' and isnull(ModelNo,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboIMEINo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboIMEINo.Enter
        BackColorSk(sender, 1)

    End Sub

    Private Sub CboIMEINo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboIMEINo.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboCompalaints.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' IMEI suggestions are distinct non-empty IMEINo values from JobWorks rows whose de is
            ' also non-empty.
            CboIMEINo = FillComboBoxNormal(CboIMEINo, "Select distinct IMEINo Name from JobWorks where isnull(de,'')<>'' and isnull(IMEINo,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If

    End Sub

    Private Sub CboCompalaints_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCompalaints.Enter
        BackColorSk(sender, 1)

    End Sub

    Private Sub CboCompalaints_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCompalaints.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboRemarks.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Complaint suggestions are distinct non-empty Complaints values from JobWorks rows
            ' whose de is also non-empty.
            CboCompalaints = FillComboBoxNormal(CboCompalaints, "Select distinct Complaints Name from JobWorks where isnull(de,'')<>'' and isnull(Complaints,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboRemarks_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRemarks.Enter
        BackColorSk(sender, 1)

    End Sub

    Private Sub CboRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboRemarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboStaff.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Remark suggestions are taken from the OthRemarks column, aliased as Name like the
            ' other lists.
            CboRemarks = FillComboBoxNormal(CboRemarks, "Select distinct OthRemarks Name from JobWorks where isnull(de,'')<>'' and isnull(OthRemarks,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboRemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboRemarks.KeyPress

    End Sub

    Private Sub CboRemarks_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRemarks.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboRemarks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRemarks.SelectedIndexChanged

    End Sub

    Private Sub CboStaff_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboStaff.Enter
        BackColorSk(sender, 1)

    End Sub

    Private Sub CboStaff_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboStaff.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtEstAmount.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Staff suggestions are distinct RecdStaff values from JobWorks rows whose de is also
            ' non-empty.
            CboStaff = FillComboBoxNormal(CboStaff, "Select distinct RecdStaff Name from JobWorks where isnull(de,'')<>'' and isnull(RecdStaff,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub


    Private Sub TxtEstAmount_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtEstAmount.Enter
        BackColorSk(sender, 1)

    End Sub

    Private Sub TxtEstAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEstAmount.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtAdvance.Focus()
        End If
    End Sub

    Private Sub TxtEstAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEstAmount.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtEstAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEstAmount.TextChanged

    End Sub

    Private Sub TxtAdvance_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAdvance.Enter
        BackColorSk(sender, 1)

    End Sub

    ''' <summary>
    ''' Enter only checks the required fields in order (name, cell number, complaints, received-by
    ''' staff) and stops at the first blank one with a message. When all are filled nothing further
    ''' happens here.
    ''' </summary>
    Private Sub TxtAdvance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAdvance.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtName.Text) = "" Then
                MsgBox("Invalid Name")
                TxtName.Focus()
                Exit Sub
            End If
            If Trim(TxtCellNo.Text) = "" Then
                MsgBox("Invalid Cell No")
                TxtCellNo.Focus()
                Exit Sub
            End If
            ' Unlike the other checks, a blank complaint shows the message without moving focus to
            ' CboCompalaints.
            If Trim(CboCompalaints.Text) = "" Then
                MsgBox("Invalid Complaints")
                Exit Sub
            End If

            If Trim(CboStaff.Text) = "" Then
                MsgBox("Invalid Received By")
                CboStaff.Focus()
                Exit Sub
            Else
            End If
        Else
        End If

    End Sub

    Private Sub TxtAdvance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAdvance.Leave
        BackColorSk(sender, 0)

    End Sub

    Private Sub TxtAdvance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAdvance.TextChanged

    End Sub

    Private Sub TxtJobCardNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtJobCardNo.Enter
        BackColorSk(sender, 1)

    End Sub

    Private Sub TxtJobCardNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtJobCardNo.KeyDown
        ' KeyDown and KeyPress are both marked handled, so typed characters are discarded and the
        ' job-card number is changed from code.
        e.Handled = True
    End Sub

    Private Sub TxtJobCardNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtJobCardNo.KeyPress
        ' Handling KeyPress is what drops printable characters, because marking KeyDown handled
        ' alone still lets KeyPress through.
        e.Handled = True
    End Sub

    Private Sub TxtJobCardNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtJobCardNo.Leave
        BackColorSk(sender, 0)

    End Sub

    Private Sub TxtJobCardNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtJobCardNo.TextChanged

    End Sub

    Private Sub CboCompalaints_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboCompalaints.KeyPress

    End Sub

    Private Sub CboIMEINo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboIMEINo.KeyPress

    End Sub

End Class
