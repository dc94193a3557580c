' Builds a list of customer mobile numbers and email addresses, lets the operator mark rows, and
' then queues SMS rows into a database table, sends email over SMTP, or prints addresses to a text
' file. LstAll can be filled from the customer table, filtered by the projects checked in
' CboProject (Enter there, or F1 in the list). It can also be filled from a text or Excel file of
' numbers, or one row at a time with F3. Every fill uses the same sub-item layout, so the send,
' print and selection handlers read mobile, email and customer code from positions 9, 10 and 12.
' Selecting a row shows that customer's address lines in cusflx, with family details as well when
' MainForm.rep is 18. A timer ends the application once MainForm's from-date passes its to-date.
Imports System.Data.SqlClient
Imports System.Drawing.Color
Public Class FrmGeneralSms
    ''' <summary>
    ''' cmdemail_Click replaces this with a fresh MailMessage for each recipient row and disposes it
    ''' after that row's send attempt, so it holds nothing between rows.
    ''' </summary>
    Dim mail As New Net.Mail.MailMessage()
    Dim ad, rowst, edno, liin, cus As Double
    ''' <summary>
    ''' Row index shared by several handlers. Each handler resets it before use (to 0, or to the
    ''' last row for F3), so no value carries over from one event to the next.
    ''' </summary>
    Dim R As Integer
    ''' <summary>
    ''' SQL text buffer reused by the handlers that query; it is rebuilt before each command.
    ''' </summary>
    Dim StrStr As String
    ''' <summary>
    ''' Shows the list's key commands while it has focus; LstAll_Leave clears them again.
    ''' </summary>
    Private Sub LstAll_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstAll.Enter
        Me.LblHelp.Text = "[SPACE]  SELECT / UNSELECT  [A] SELECT ALL  [R]  UNSELECT ALL [P] PRINT  [F3]  NEW NAME ADD INSIDE"
    End Sub

    ''' <summary>
    ''' Fires on both select and deselect. It reads the customer code from position 12 of the
    ''' touched row, where every fill of LstAll puts the Cuscode column, and rebuilds cusflx with
    ''' one row per non-empty address line.
    ''' </summary>
    Private Sub LstAll_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles LstAll.ItemSelectionChanged
        ' Val turns a blank or non-numeric code into 0, so rows added with F3 or from a file query
        ' cuscode 0.
        StrStr = "select *  from customer where cuscode=" & Val(LstAll.Items(e.ItemIndex).SubItems.Item(12).Text)
        MainForm.StrSql = New SqlCommand(StrStr, MainCon)

        ' Open throws if the shared connection is already open, so it is closed first whatever its
        ' state; this also ends any reader still open on it from an earlier command.
        If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()

        MainForm.StrSql.Connection.Open()

        MainForm.StrSql.ExecuteNonQuery()

        MainForm.RSS = MainForm.StrSql.ExecuteReader
        With cusflx
            .Clear()        'Clear the previous items
            ' Clear above removes the columns as well as the rows, so they are added again here
            ' for the current mode. This first column is 1 pixel wide and its item text is always
            ' empty; the visible text goes in the sub-items.
            .Columns.Add("CusNo", 1, HorizontalAlignment.Left)
            ' With rep 18 the Details column is narrowed and six person columns follow, so
            ' CustomerDetails rows can sit beside the address lines.
            If MainForm.rep = 18 Then


                .Columns.Add("Details", 200, HorizontalAlignment.Left)
                .Columns.Add("Person", 100, HorizontalAlignment.Left)
                .Columns.Add("Name", 155, HorizontalAlignment.Left)
                .Columns.Add("Birth_Date", 115, HorizontalAlignment.Left)
                .Columns.Add("  Wed_Date", 115, HorizontalAlignment.Left)
                .Columns.Add("BloodGroup", 200, HorizontalAlignment.Left)
                .Columns.Add("Occupation", 300, HorizontalAlignment.Left)
            Else
                ' In every other mode one wide Details column holds all the lines.
                .Columns.Add("Details", 570, HorizontalAlignment.Left)
            End If

            R = 0
            While MainForm.RSS.Read
                ' Each field is mapped from DBNull to an empty string (VB's & does this) and
                ' trimmed before the test, so null, empty and blank-only values produce no line.
                If Trim(IIf(MainForm.RSS!CusName & "" = "", "", MainForm.RSS!CusName)) <> "" Then

                    .Items.Add("")
                    ' The name always goes on row 0, and the later fields go on row R, which is
                    ' advanced before each add. SubItems.Add(0) creates sub-item 1 with the text
                    ' "0", and the assignment then overwrites that text. The same holds for every
                    ' SubItems.Add(n) in this form, so n never reaches the screen.
                    .Items(0).SubItems.Add(0).Text = IIf(MainForm.RSS!CusName & "" = "", "", MainForm.RSS!CusName)

                End If


                If Trim(IIf(MainForm.RSS!sof & "" = "", "", MainForm.RSS!sof)) <> "" Then
                    R = R + 1
                    .Items.Add("")
                    .Items(R).SubItems.Add(0).Text = IIf(MainForm.RSS!sof & "" = "", "", MainForm.RSS!sof)
                End If


                If Trim(IIf(MainForm.RSS!cof & "" = "", "", MainForm.RSS!cof)) <> "" Then
                    R = R + 1
                    .Items.Add("")
                    .Items(R).SubItems.Add(0).Text = IIf(MainForm.RSS!cof & "" = "", "", MainForm.RSS!cof)
                End If
                ' Door number and first address line share one line: DoorNo "7" with Add1 "X"
                ' gives "7, X". With Add1 empty the line is "7, ", which still passes the trimmed
                ' test.
                If Trim(IIf(MainForm.RSS!DoorNo & "" = "", "", MainForm.RSS!DoorNo & ", ") & IIf(MainForm.RSS!Add1 & "" = "", "", MainForm.RSS!Add1)) <> "" Then
                    R = R + 1
                    .Items.Add("")
                    .Items(R).SubItems.Add(0).Text = IIf(MainForm.RSS!DoorNo & "" = "", "", MainForm.RSS!DoorNo & ", ") & IIf(MainForm.RSS!Add1 & "" = "", "", MainForm.RSS!Add1)
                End If
                If Trim(IIf(MainForm.RSS!add2 & "" = "", "", MainForm.RSS!add2)) <> "" Then
                    R = R + 1
                    .Items.Add("")
                    .Items(R).SubItems.Add(0).Text = IIf(MainForm.RSS!add2 & "" = "", "", MainForm.RSS!add2)
                End If
                If Trim(IIf(MainForm.RSS!add3 & "" = "", "", MainForm.RSS!add3)) <> "" Then
                    R = R + 1
                    .Items.Add("")
                    .Items(R).SubItems.Add(0).Text = IIf(MainForm.RSS!add3 & "" = "", "", MainForm.RSS!add3)
                End If
                If Trim(IIf(MainForm.RSS!area & "" = "", "", MainForm.RSS!area)) <> "" Then
                    R = R + 1
                    .Items.Add("")
                    .Items(R).SubItems.Add(0).Text = IIf(MainForm.RSS!area & "" = "", "", MainForm.RSS!area)
                End If
                If Trim(IIf(MainForm.RSS!city & "" = "", "", MainForm.RSS!city)) <> "" Then
                    R = R + 1
                    .Items.Add("")
                    .Items(R).SubItems.Add(0).Text = IIf(MainForm.RSS!city & "" = "", "", MainForm.RSS!city)
                End If
                ' Cell and landline share one line, with three spaces after the cell when it is
                ' present: cell "c" and phone "p" give "c   p".
                If Trim(IIf(MainForm.RSS!cell & "" = "", "", MainForm.RSS!cell & "   ") & IIf(MainForm.RSS!phone & "" = "", "", MainForm.RSS!phone)) <> "" Then
                    R = R + 1
                    .Items.Add("")
                    .Items(R).SubItems.Add(0).Text = IIf(MainForm.RSS!cell & "" = "", "", MainForm.RSS!cell & "   ") & IIf(MainForm.RSS!phone & "" = "", "", MainForm.RSS!phone)
                End If
                If Trim(IIf(MainForm.RSS!email & "" = "", "", MainForm.RSS!email)) <> "" Then
                    R = R + 1
                    .Items.Add("")
                    .Items(R).SubItems.Add(0).Text = IIf(MainForm.RSS!email & "" = "", "", MainForm.RSS!email)
                End If
            End While
            ' For rep 18, the person rows of the same customer are read from CustomerDetails,
            ' skipping those whose de flag is 'Y'.
            If MainForm.rep = 18 Then
                R = 0
                ' The code is read again from position 12 of the selected row, so both queries
                ' refer to the same customer.
                StrStr = "select *  from CustomerDetails where cuscode=" & Val(LstAll.Items(e.ItemIndex).SubItems.Item(12).Text) & " and isnull(de,'')<>'Y' "
                MainForm.StrSql = New SqlCommand(StrStr, MainCon)

                If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()

                MainForm.StrSql.Connection.Open()

                MainForm.StrSql.ExecuteNonQuery()

                MainForm.RSS = MainForm.StrSql.ExecuteReader
                Dim dat As String
                Dim cussta As Date
                While MainForm.RSS.Read

                    ' R restarts at 0, so the first person's details are written beside the first
                    ' address line, the second beside the second, and so on. They go in the Person
                    ' through Occupation columns. A new row, with an empty Details cell, is added
                    ' only once the persons outnumber the address lines.
                    If Trim(IIf(MainForm.RSS!Person & "" = "", "", MainForm.RSS!Person)) <> "" Then
                        ' A new row first gets one empty sub-item, so Details stays in position 1
                        ' and the person fields land in positions 2 to 7, as they do on existing
                        ' address rows.
                        If R >= .Items.Count Then .Items.Add("").SubItems.Add("")
                        .Items(R).SubItems.Add(1).Text = IIf(MainForm.RSS!Person & "" = "", "", MainForm.RSS!Person)
                        .Items(R).SubItems.Add(2).Text = IIf(MainForm.RSS!PersonName & "" = "", "", MainForm.RSS!PersonName)
                        dat = ""
                        ' A null date leaves the cell empty. Otherwise it is written as a
                        ' two-digit day, the current culture's abbreviated month name and a
                        ' four-digit year, joined by the culture's date separator.
                        If MainForm.RSS!DateOfBirth IsNot DBNull.Value Then
                            cussta = MainForm.RSS!DateOfBirth
                            dat = cussta.ToString("dd/MMM/yyyy")
                        End If
                        .Items(R).SubItems.Add(3).Text = dat
                        dat = ""
                        If MainForm.RSS!WeddingDate IsNot DBNull.Value Then
                            cussta = MainForm.RSS!WeddingDate
                            dat = cussta.ToString("dd/MMM/yyyy")
                        End If
                        .Items(R).SubItems.Add(4).Text = dat

                        .Items(R).SubItems.Add(5).Text = IIf(MainForm.RSS!BloodGroup & "" = "", "", MainForm.RSS!BloodGroup)
                        .Items(R).SubItems.Add(6).Text = IIf(MainForm.RSS!Occupation & "" = "", "", MainForm.RSS!Occupation)
                        R = R + 1
                    End If
                End While
            End If

        End With
    End Sub

    ''' <summary>
    ''' Keyboard commands for the list. Every branch that changes Checked also sets the row colour
    ''' (yellow when checked, white when not), so colour and check state stay in step.
    ''' </summary>
    Private Sub LstAll_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LstAll.KeyDown
        Dim I As Integer
        Dim Str, Name As String
        With LstAll
            If e.KeyCode = Keys.A Then
                For I = 0 To .Items.Count - 1
                    .Items(I).Checked = True
                    .Items(I).BackColor = Color.Yellow
                Next
            ElseIf e.KeyCode = Keys.Space Then
                ' Acts on the first selected row. MultiSelect is False, so there is at most one.
                ' With no row selected, the key is ignored.
                If .SelectedItems.Count = 0 Then
                    e.Handled = True
                    Exit Sub
                End If
                I = .SelectedItems.Item(0).Index
                If Not .Items(I).Checked Then
                    .Items(I).Checked = True
                    .Items(I).BackColor = Color.Yellow
                Else
                    .Items(I).Checked = False
                    .Items(I).BackColor = Color.White
                End If
                e.Handled = True
            ElseIf e.KeyCode = Keys.R Then
                For I = 0 To .Items.Count - 1
                    .Items(I).Checked = False
                    .Items(I).BackColor = Color.White
                Next
            ElseIf e.KeyCode = Keys.F3 Then
                ' Name and mobile are trimmed and upper-cased. A blank name is rejected, as is a
                ' mobile shorter than 10 characters. Longer mobiles are accepted here, but
                ' cmdSMS_Click later queues only those of 10 or 11 characters.
                Name = UCase(Trim(InputBox("Enter the Name", "", "")))
                If Trim(Name) = "" Then
                    MsgBox("Invalid Name")
                Else
                    Str = UCase(Trim(InputBox("Enter the CellNo", "", "")))
                    If Len(Trim(Str)) < 10 Then
                        MsgBox("Invalid CellNo")
                    Else
                        ' An empty list may have no columns yet, so the standard layout is created
                        ' first; when rows are present the existing columns are kept.
                        If .Items.Count < 1 Then
                            .Clear()        'Clear the previous items
                            .Items.Clear()
                            .Columns.Add("RNo", 20, HorizontalAlignment.Left)
                            .Columns.Add("Person Name", 300, HorizontalAlignment.Left)
                            .Columns.Add("Sof", 0, HorizontalAlignment.Left)
                            .Columns.Add("cof", 0, HorizontalAlignment.Left)
                            .Columns.Add("Address", 0, HorizontalAlignment.Left)
                            .Columns.Add("Address", 0, HorizontalAlignment.Left)
                            .Columns.Add("Address", 0, HorizontalAlignment.Left)
                            .Columns.Add("Birth Date", 0, HorizontalAlignment.Left)
                            .Columns.Add("Person", 0, HorizontalAlignment.Left)
                            .Columns.Add("Mobile", 150, HorizontalAlignment.Left)
                            .Columns.Add("Email", 0, HorizontalAlignment.Left)
                            .Columns.Add("Category", 0, HorizontalAlignment.Left)
                            .Columns.Add("Cuscode", 100, HorizontalAlignment.Left)
                            .Columns.Add("Phone", 0, HorizontalAlignment.Left)
                        End If
                        ' The row follows the database layout: name in position 1, mobile in
                        ' position 9, and a blank in position 12, which Val reads as code 0 when
                        ' the row is queued.
                        .Items.Add(" ")
                        R = .Items.Count - 1
                        .Items(R).SubItems.Add(0).Text = Trim(Name)
                        .Items(R).SubItems.Add(1).Text = " "
                        .Items(R).SubItems.Add(2).Text = " "
                        .Items(R).SubItems.Add(3).Text = " "
                        .Items(R).SubItems.Add(4).Text = " "
                        .Items(R).SubItems.Add(5).Text = " "
                        .Items(R).SubItems.Add(6).Text = " "
                        .Items(R).SubItems.Add(7).Text = " "
                        .Items(R).SubItems.Add(8).Text = Trim(Str)
                        .Items(R).SubItems.Add(9).Text = " "
                        .Items(R).SubItems.Add(10).Text = " "
                        .Items(R).SubItems.Add(11).Text = " "
                        .Items(R).SubItems.Add(12).Text = " "
                        ' Rows added by hand start checked and yellow, so the next send includes
                        ' them without a further key press.
                        .Items(.Items.Count - 1).Checked = True
                        .Items(.Items.Count - 1).BackColor = Color.Yellow
                    End If
                End If
            ElseIf e.KeyCode = Keys.P Then
                ' Opens file number 1 for output, which replaces any earlier Address.Txt in
                ' SKCurDir. TxtFile_KeyDown and the batch file below use the same number, and each
                ' use closes it before the next open.
                FileOpen(1, SKCurDir & "\Address.Txt", OpenMode.Output)
                PrintLine(1, Chr(14) & "Address Print " & Chr(15))

                ' Each checked customer is read again by the code in position 12. Its non-empty
                ' fields are written with the same tests and combinations as the cusflx view,
                ' after the code and followed by a blank line.
                For I = 0 To LstAll.Items.Count - 1
                    If .Items(I).Checked = True Then
                        StrStr = "select *  from customer where cuscode=" & Val(LstAll.Items(I).SubItems.Item(12).Text)
                        MainForm.StrSql = New SqlCommand(StrStr, MainCon)

                        If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()

                        MainForm.StrSql.Connection.Open()

                        MainForm.StrSql.ExecuteNonQuery()

                        ' The loop below reads the customer rows returned for that code, one block
                        ' per row.
                        MainForm.RSS = MainForm.StrSql.ExecuteReader
                        R = 0
                        While MainForm.RSS.Read

                            If MainForm.RSS!cuscode IsNot DBNull.Value Then PrintLine(1, MainForm.RSS!CusCode)

                            If Trim(IIf(MainForm.RSS!CusName & "" = "", "", MainForm.RSS!CusName)) <> "" Then _
                                PrintLine(1, IIf(MainForm.RSS!CusName & "" = "", "", MainForm.RSS!CusName))
                            
                            If Trim(IIf(MainForm.RSS!sof & "" = "", "", MainForm.RSS!sof)) <> "" Then _
                                PrintLine(1, IIf(MainForm.RSS!sof & "" = "", "", MainForm.RSS!sof))
                            
                            If Trim(IIf(MainForm.RSS!cof & "" = "", "", MainForm.RSS!cof)) <> "" Then _
                                PrintLine(1, IIf(MainForm.RSS!cof & "" = "", "", MainForm.RSS!cof))

                            If Trim(IIf(MainForm.RSS!DoorNo & "" = "", "", MainForm.RSS!DoorNo & ", ") & IIf(MainForm.RSS!Add1 & "" = "", "", MainForm.RSS!Add1)) <> "" Then _
                                PrintLine(1, IIf(MainForm.RSS!DoorNo & "" = "", "", MainForm.RSS!DoorNo & ", ") & IIf(MainForm.RSS!Add1 & "" = "", "", MainForm.RSS!Add1))

                            If Trim(IIf(MainForm.RSS!add2 & "" = "", "", MainForm.RSS!add2)) <> "" Then _
                                PrintLine(1, IIf(MainForm.RSS!add2 & "" = "", "", MainForm.RSS!add2))

                            If Trim(IIf(MainForm.RSS!add3 & "" = "", "", MainForm.RSS!add3)) <> "" Then _
                                PrintLine(1, IIf(MainForm.RSS!add3 & "" = "", "", MainForm.RSS!add3))

                            If Trim(IIf(MainForm.RSS!area & "" = "", "", MainForm.RSS!area)) <> "" Then _
                                PrintLine(1, IIf(MainForm.RSS!area & "" = "", "", MainForm.RSS!area))

                            If Trim(IIf(MainForm.RSS!city & "" = "", "", MainForm.RSS!city)) <> "" Then _
                                PrintLine(1, IIf(MainForm.RSS!city & "" = "", "", MainForm.RSS!city))

                            If Trim(IIf(MainForm.RSS!cell & "" = "", "", MainForm.RSS!cell & "   ") & IIf(MainForm.RSS!phone & "" = "", "", MainForm.RSS!phone)) <> "" Then _
                            PrintLine(1, IIf(MainForm.RSS!cell & "" = "", "", MainForm.RSS!cell & "   ") & IIf(MainForm.RSS!phone & "" = "", "", MainForm.RSS!phone))

                            If Trim(IIf(MainForm.RSS!email & "" = "", "", MainForm.RSS!email)) <> "" Then _
                            PrintLine(1, IIf(MainForm.RSS!email & "" = "", "", MainForm.RSS!email))

                            ' A blank line separates one customer's block from the next in the
                            ' file.
                            PrintLine(1, "")
                        End While
                    End If
                Next
                FileClose(1)
                ' After confirmation, a batch file that types Address.txt to PRN is written only
                ' if it does not exist yet. An existing SKAddress.Bat is therefore run as it
                ' stands.
                If MsgBox("File Store in " & SKCurDir & "\Address.Txt   Are You Print", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    If Dir(SKCurDir & "\SKAddress.Bat") = "" Then
                        FileOpen(1, SKCurDir & "\SKAddress.Bat", OpenMode.Output, OpenAccess.Write, , Len(1))
                        PrintLine(1, "type " & SKCurDir & "\Address.txt>Prn")
                        PrintLine(1, "Exit")
                        FileClose(1)
                    End If
                    ' Shell starts the batch file and returns at once without waiting for printing
                    ' to finish.
                    Shell(SKCurDir & "\SKAddress.Bat")
                End If

            ElseIf e.KeyCode = Keys.F1 Then
                ' Builds the same project filter and customer list as Enter in CboProject_KeyDown,
                ' but leaves the last progress count in LblHelp and keeps focus on the list.
                Str = ""
                With CboProject
                    ' Item 0 checked means no project filter. Otherwise each checked item adds one
                    ' flag test, and the tests are joined with Or.
                    If .Items(0).Checked = True Then
                    Else
                        For I = 1 To .Items.Count - 1
                            If .Items(I).Checked = True Then
                                ' The number after the first backtick in the item text picks the
                                ' flag column. For "X`3", InStr gives 2, Mid starts at 3, and
                                ' Val("3") selects Accounts. Numbers other than 1 to 4 add
                                ' nothing; with no backtick, InStr is 0 and the whole text goes to
                                ' Val.
                                If Val(Trim(Mid(.Items(I).Text, InStr(Trim(.Items(I).Text), "`") + 1))) = 1 Then
                                    If Trim(Str) <> "" Then Str = Str & " Or "
                                    Str = Str & " isnull(Savings,'')='Y' "
                                ElseIf Val(Trim(Mid(.Items(I).Text, InStr(Trim(.Items(I).Text), "`") + 1))) = 2 Then
                                    If Trim(Str) <> "" Then Str = Str & " Or "
                                    Str = Str & " isnull(Loan,'')='Y' "
                                ElseIf Val(Trim(Mid(.Items(I).Text, InStr(Trim(.Items(I).Text), "`") + 1))) = 3 Then
                                    If Trim(Str) <> "" Then Str = Str & " Or "
                                    Str = Str & " isnull(Accounts,'')='Y' "
                                ElseIf Val(Trim(Mid(.Items(I).Text, InStr(Trim(.Items(I).Text), "`") + 1))) = 4 Then
                                    If Trim(Str) <> "" Then Str = Str & " Or "
                                    Str = Str & " isnull(Jewellers,'')='Y' "
                                End If
                            End If
                        Next
                    End If
                End With
                ' With items 1 and 2 checked, the suffix becomes " and ( isnull(Savings,'')='Y'
                ' Or  isnull(Loan,'')='Y' ) ". When it is empty, every customer with a name and a
                ' cell qualifies.
                If Trim(Str) <> "" Then Str = " and (" & Str & ") "
                ' The previous customer's detail view is emptied because the list is about to be
                ' replaced.
                cusflx.Clear()
                If Trim(Me.TxtSMSmsg.Text) <> "" Then MsgBox("Kindly Check the Message")

                ' SELECT INTO below needs its target table to be absent. SKCLEAR is called on the
                ' same name just before it, and the name carries Node_Id so each node builds its
                ' own table.
                SKCLEAR("GENERALSMS" & Trim(Node_Id), MainCon)

                ' Grouping by Cell gives one row per distinct mobile. Rno, name, code, phone and
                ' email come from top 1 subqueries that match on cell alone, without the de, name
                ' or project conditions, so they can come from any customer sharing that number.
                StrStr = "select (select top 1 Rno from customer where cell=d.cell) Rno,(select top 1 cusname from customer where cell=d.cell) CusName,(select top 1 Cuscode from customer where cell=d.cell) Cuscode,(select top 1 Phone from customer where cell=d.cell) Phone,Cell,(select top 1 EMAIL from customer where cell=d.cell) EMAIL into GENERALSMS" & Trim(Node_Id) & _
                " from customer d where isnull(de,'')<>'Y' and isnull(CusName,'')<>'' and isnull(Cell,'')<>''  " + Str + " group by Cell "

                If SKCREATE(StrStr, MainCon) = False Then
                    MsgBox("Create Error Kindly ReTry")
                    Exit Sub
                End If

                ' The count only feeds the "Processing n Out Of m" label below.
                StrStr = "select count(*) cnt from GENERALSMS" & Trim(Node_Id)
                Dim Cnt As Long = 0
                Dim rs As SqlDataReader = SKDATA(StrStr, MainCon)
                If rs.Read Then
                    Cnt = Val(rs!Cnt & "")
                End If

                StrStr = "select Rno,CusName,Cuscode,Phone,Cell,EMAIL from GENERALSMS" & Trim(Node_Id) & " order by CusName"
                rs = SKDATA(StrStr, MainCon)
                With LstAll
                    ' Clear drops the columns too, so the full layout is rebuilt before any row is
                    ' added.
                    .Clear()        'Clear the previous items
                    .Items.Clear()
                    .Columns.Add("RNo", 20, HorizontalAlignment.Left)
                    .Columns.Add("Person Name", 300, HorizontalAlignment.Left)
                    .Columns.Add("Sof", 0, HorizontalAlignment.Left)
                    .Columns.Add("cof", 0, HorizontalAlignment.Left)
                    .Columns.Add("Address", 0, HorizontalAlignment.Left)
                    .Columns.Add("Address", 0, HorizontalAlignment.Left)
                    .Columns.Add("Address", 0, HorizontalAlignment.Left)
                    .Columns.Add("Birth Date", 0, HorizontalAlignment.Left)
                    .Columns.Add("Person", 0, HorizontalAlignment.Left)
                    .Columns.Add("Mobile", 150, HorizontalAlignment.Left)
                    .Columns.Add("Email", 0, HorizontalAlignment.Left)
                    .Columns.Add("Category", 0, HorizontalAlignment.Left)
                    .Columns.Add("Cuscode", 100, HorizontalAlignment.Left)
                    .Columns.Add("Phone", 0, HorizontalAlignment.Left)

                    R = 0
                    While rs.Read
                        ' Row text is Rno. Name, mobile, email, code and phone go to positions 1,
                        ' 9, 10, 12 and 13, the positions the send, print and selection handlers
                        ' read.
                        .Items.Add(IIf(rs!Rno & "" = "", "", rs!Rno))
                        .Items(R).SubItems.Add(0).Text = IIf(rs!CusName & "" = "", "", rs!CusName)
                        .Items(R).SubItems.Add(1).Text = ""
                        .Items(R).SubItems.Add(2).Text = ""
                        .Items(R).SubItems.Add(3).Text = ""
                        .Items(R).SubItems.Add(4).Text = ""
                        .Items(R).SubItems.Add(5).Text = ""
                        .Items(R).SubItems.Add(6).Text = ""
                        .Items(R).SubItems.Add(7).Text = ""
                        .Items(R).SubItems.Add(8).Text = IIf(rs!cell & "" = "", "", rs!cell)
                        .Items(R).SubItems.Add(9).Text = IIf(rs!EMAIL & "" = "", "", rs!EMAIL)
                        .Items(R).SubItems.Add(10).Text = ""
                        .Items(R).SubItems.Add(11).Text = IIf(rs!CusCode & "" = "", "", rs!CusCode)
                        .Items(R).SubItems.Add(12).Text = IIf(rs!phone & "" = "", "", rs!phone)
                        R = R + 1
                        ' The label is refreshed on every row so the count shows while this loop
                        ' holds the UI thread.
                        LblHelp.Text = "Processing  " & R & " Out Of " & Cnt
                        LblHelp.Refresh()
                    End While
                End With
            ElseIf e.KeyCode = Keys.F4 Then
                ' Passes the list as shown, including its hidden columns, to ListViewToExcel.
                ListViewToExcel(Me.LstAll)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Emails the message text to each checked row whose email cell (position 10) is not blank.
    ''' Sender, password, host and port come from SKPARAMCONTROL, and a blank host or port falls
    ''' back to a fixed default.
    ''' </summary>
    Private Sub cmdemail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdemail.Click
        Dim FROMMAIL, PASS As String
        If MsgBox("Are You Confrim Send MAIL", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "S.Solsatro") = MsgBoxResult.No Then
            MsgBox("Mail Not Send")
            Exit Sub
        End If
        FROMMAIL = LCase(SKPARAMCONTROL("EMAIL_ID", "PARAMTEXT"))
        PASS = SKPARAMCONTROL("EMAIL_PASSWORD", "PARAMTEXT")
        Dim ROW As Integer
        Dim SERVERNAME, SERVERPORTNO, EMAILS() As String
        SERVERPORTNO = Trim(SKPARAMCONTROL("EMAILSERVERPORTNO", "PARAMTEXT"))
        SERVERNAME = Trim(SKPARAMCONTROL("EMAILSERVERNAME", "PARAMTEXT"))
        If Trim(SERVERNAME) = "" Then SERVERNAME = "smtp.gmail.com"
        If Trim(SERVERPORTNO) = "" Then SERVERPORTNO = "587"
        ' With a blank sender or password the method ends here without sending anything or showing
        ' a message.
        If Trim(FROMMAIL) <> "" And Trim(PASS) <> "" Then
            With LstAll
                Me.PanelPrgBar.Visible = True
                Me.PanelPrgBar.Refresh()
                imgfish.Visible = True
                imgfish.Left = -54
                imgfish.Refresh()

                Dim EndVal, FirstVal As Double
                FirstVal = 0
                ' The progress image travels 480 units over all rows, checked or not, but moves
                ' only for checked rows: with 4 rows of which 2 are checked it stops at 240. With
                ' no rows the Double division yields Infinity and the loop never runs.
                EndVal = 480 / (.Items.Count)
                For ROW = 0 To .Items.Count - 1
                    imgfish.Refresh()
                    If Not .Items(ROW).Checked Then Continue For
                    If Len(Trim(.Items(ROW).SubItems(10).Text)) > 0 Then
                        ' A new client is made for each row and disposed in Finally. Assigning
                        ' Port converts the parameter string to Integer before the Try, so a
                        ' non-numeric port is not handled by the Catch below.
                        Dim SMTP As Net.Mail.SmtpClient = New Net.Mail.SmtpClient()
                        SMTP.Credentials = New System.Net.NetworkCredential(FROMMAIL, PASS)
                        SMTP.Port = SERVERPORTNO
                        SMTP.Host = SERVERNAME
                        SMTP.EnableSsl = True
                        mail = New Net.Mail.MailMessage()

                        ' The cell is lower-cased, shown in TXTEMAIL and split on commas, so one
                        ' cell can list several recipients.
                        Me.TXTEMAIL.Text = LCase(Trim(.Items(ROW).SubItems(10).Text))
                        EMAILS = Me.TXTEMAIL.Text.Split(",")
                        Try
                            ' COM is passed as the sender's display name, encoded as UTF-8.
                            mail.From = New Net.Mail.MailAddress(FROMMAIL, COM,
                             System.Text.Encoding.UTF8)


                            ' Each piece of the split is added as a To address; a trailing comma
                            ' leaves an empty piece, which To.Add rejects.
                            For I As Byte = 0 To EMAILS.Length - 1
                                Dim IEMAIL As String = EMAILS(I)
                                mail.To.Add(IEMAIL)
                            Next

                            ' MainForm.rep chooses the subject and the attachment. With 13, the
                            ' birthday subject and BIRTHDAY.GIF are used; with 14, the wedding
                            ' subject and WEDDINGDAY.GIF. Any other value gives the plain subject
                            ' with no attachment.
                            If MainForm.rep = 13 Then
                                mail.Subject = "BIRTH DAY GREETINGS"
                            ElseIf MainForm.rep = 14 Then
                                mail.Subject = "WEDDING DAY GREETINGS"
                            Else
                                mail.Subject = "MESSAGE"
                            End If

                            ' The body is the message box text as typed; it is not checked for
                            ' blank here.
                            mail.Body = Me.TxtSMSmsg.Text

                            If MainForm.rep = 13 Then
                                ' Dir returns an empty string for a missing file, so a missing GIF
                                ' is skipped and the mail goes without it.
                                If Dir(SKCurDir & "\BIRTHDAY.GIF") <> "" Then mail.Attachments.Add(New Net.Mail.Attachment(SKCurDir & "\BIRTHDAY.GIF"))    'Attaching the selected file
                            End If
                            If MainForm.rep = 14 Then
                                If Dir(SKCurDir & "\WEDDINGDAY.GIF") <> "" Then mail.Attachments.Add(New Net.Mail.Attachment(SKCurDir & "\WEDDINGDAY.GIF"))    'Attaching the selected file
                            End If

                            ' The server is asked for a delivery notice only when delivery fails.
                            ' Replies go back to the sending account.
                            mail.DeliveryNotificationOptions = Net.Mail.DeliveryNotificationOptions.OnFailure
                            mail.ReplyTo = New Net.Mail.MailAddress(FROMMAIL)

                            SMTP.Send(mail)


                        Catch ex As Exception
                            ' Any failure, from address parsing to the SMTP exchange, is shown in
                            ' full, and the loop then moves on to the next row.
                            MsgBox(ex.ToString())
                        Finally
                            ' Disposing the message also releases its attachment files.
                            mail.Dispose()
                            SMTP.Dispose()
                        End Try
                    End If
                    ' The step sits outside the email test, so checked rows without an address
                    ' still move the image.
                    FirstVal = FirstVal + EndVal
                    imgfish.Left = FirstVal
                Next
                PanelPrgBar.Visible = False
                imgfish.Visible = False
                MsgBox("Finished EMAIL Send")
            End With
        End If
    End Sub

    ''' <summary>
    ''' Sends nothing directly: it inserts one row per qualifying checked mobile into SMSTABLE of
    ''' the MAINDB database, with SEND set to 'N'. A blank message or an empty selection is refused,
    ''' and the user must confirm first.
    ''' </summary>
    Private Sub cmdSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSMS.Click
        Dim OPTNO, SMS, CMD As String
        If Trim(Me.TxtSMSmsg.Text) = "" Then
            MsgBox("Invalid Message")
            Exit Sub
        End If
        If Me.LstAll.CheckedItems.Count = 0 Then
            MsgBox("Invalid Customer")
            Exit Sub
        End If
        If MsgBox("Are You Confrim Send Message", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "S.Solsatro") = MsgBoxResult.No Then
            MsgBox("Messgae Not Send")
            Exit Sub
        End If
        With LstAll
            Dim SENDCNT As Long = 0
            Me.PanelPrgBar.Visible = True
            Me.PanelPrgBar.Refresh()
            imgfish.Visible = True
            imgfish.Left = -54
            imgfish.Refresh()
            Dim EndVal, FirstVal As Double
            ' Same progress scheme as cmdemail_Click. The checked-row test above ensures at least
            ' one row, so the divisor is never 0.
            EndVal = 480 / (.Items.Count)
            ' These switches are fixed to "Y", so every optional column below is included. Setting
            ' one to "N" drops that column and its value together.
            Dim TableName, SMSTable, SMSFeild, NoChar, SMSChar, MsgFiled, DateFiled, TimeFiled, NoFiled As String
            TableName = MAINDB
            SMSTable = "SMSTABLE"
            SMSFeild = "MOBILE"
            DateFiled = "Y"
            TimeFiled = "Y"
            NoChar = "Y"
            SMSChar = "Y"
            MsgFiled = "MESSAGE"
            NoFiled = "Y"

            ' CMD and OPTNO grow in step: each column name added to CMD has its value added to
            ' OPTNO at the same point, so their order must stay matched.
            CMD = MsgFiled
            ' Single quotes are doubled so the message, port and node text stay inside their SQL
            ' string literals.
            OPTNO = "'" & Replace(Trim(TxtSMSmsg.Text), "'", "''") & "'"
            If UCase(Trim(DateFiled)) <> "N" Then
                CMD = CMD & ",INSERTDATE"
                OPTNO = OPTNO & ",'" & Now.ToString("dd/MMM/yyyy") & "'"
            End If
            If UCase(Trim(TimeFiled)) <> "N" Then
                CMD = CMD & ",INSERTTIME"
                ' Hour, minute and second are not zero-padded: 9 h 5 min 3 s gives '9:5:3'. The
                ' same applies to UpTime below.
                OPTNO = OPTNO & ",'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "'"
            End If
            If UCase(Trim(NoChar)) <> "N" Then
                CMD = CMD & ",SEND"
                OPTNO = OPTNO & ",'N'"
            End If
            If UCase(Trim(SMSChar)) <> "N" Then
                CMD = CMD & ",PORTNO"
                OPTNO = OPTNO & ",'" & Replace(Trim(TxtPortNo.Text), "'", "''") & "'"
            End If
            CMD = CMD & ",UpDated"
            OPTNO = OPTNO & ",'" & Now.ToString("dd/MMM/yyyy") & "'"
            CMD = CMD & ",UpTime"
            OPTNO = OPTNO & ",'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "'"
            CMD = CMD & ",UpStaff"
            ' The user code from the main window's label goes through Val, so a non-numeric label
            ' stores '0'.
            OPTNO = OPTNO & ",'" & Val(frmSKSUNMAIN.lblusercode.Text) & "'"   'USER ID
            CMD = CMD & ",Node_Id"
            OPTNO = OPTNO & ",'" & Replace(Trim(TxtNodeNo.Text), "'", "''") & "'"
            ' CUSCODE and MOBILE come last because their values change per row and are appended
            ' inside the loop.
            If UCase(Trim(NoFiled)) <> "N" Then CMD = CMD & ",CUSCODE"
            CMD = CMD & "," & SMSFeild

            ' SMS keeps the shared values, and each row starts again from a copy of it.
            SMS = OPTNO
            FirstVal = 0
            For RowSt As Integer = 0 To .Items.Count - 1
                imgfish.Refresh()
                If Not .Items.Item(RowSt).Checked Then Continue For
                ' Only mobiles of 10 or 11 characters after trimming are queued. Others are
                ' skipped without notice and are not counted in SENDCNT, though the progress image
                ' still advances.
                If Len(Trim(.Items.Item(RowSt).SubItems.Item(9).Text)) < 12 And Len(Trim(.Items.Item(RowSt).SubItems.Item(9).Text)) >= 10 Then
                    OPTNO = SMS
                    ' The code from position 12 goes in unquoted as a number; rows added by hand
                    ' or from a file give 0.
                    If UCase(Trim(NoFiled)) <> "N" Then OPTNO = OPTNO & "," & Val(.Items.Item(RowSt).SubItems.Item(12).Text)
                    OPTNO = OPTNO & ",'" & Replace(Trim(.Items.Item(RowSt).SubItems.Item(9).Text), "'", "''") & "'"

                    ' Shape of the statement: insert into
                    ' MAINDB.Dbo.SMSTABLE(MESSAGE,INSERTDATE,INSERTTIME,SEND,PORTNO,UpDated,UpTime,UpStaff,Node_Id,CUSCODE,MOBILE)
                    ' values('text','date','9:5:3','N','port','date','9:5:3','7','node',0,'mobile').
                    Dim str1 As String = "insert into " & TableName & ".Dbo." & SMSTable & "(" + CMD + ") values(" + OPTNO & ")"
                    Dim StrSql As SqlCommand = New SqlCommand(str1, MainCon)

                    ' This is a local command on the shared MainCon, closed and reopened before
                    ' use as elsewhere in this form.
                    If StrSql.Connection.State <> ConnectionState.Closed Then StrSql.Connection.Close()

                    StrSql.Connection.Open()

                    StrSql.ExecuteNonQuery()

                    SENDCNT = SENDCNT + 1
                End If
                FirstVal = FirstVal + EndVal
                imgfish.Left = FirstVal
            Next
            ' The count shown is the number of rows inserted, not the number delivered.
            PanelPrgBar.Visible = False
            imgfish.Visible = False
            MsgBox(SENDCNT & " SMS Send")
        End With

    End Sub

    ''' <summary>
    ''' Size, position and KeyPreview are reapplied on every activation, so the form returns to the
    ''' top-left at a fixed size after being moved. KeyPreview lets the form see keys before the
    ''' focused control does.
    ''' </summary>
    Private Sub FrmGeneralSms_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Width = 1020
        Me.Height = 685
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Takes the node and SMS port from Node_Id and conset, loads the default message from the
    ''' GENERALMESSAGE parameter, and fills the project list. That list holds active projects with
    ''' codes 1 and 2, plus the ALL entry passed to FillListView.
    ''' </summary>
    Private Sub FrmGeneralSms_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Width = 1020
        Me.Height = 685
        ' The timer started here runs the date check in SkTimer_Tick for as long as the form is
        ' open.
        Me.SkTimer.Enabled = True
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
        Me.TxtNodeNo.Text = Trim(Node_Id)
        Me.TxtPortNo.Text = Trim(conset.SMSPortNo)
        Me.LstAll.Items.Clear()
        StrStr = "select * from ParamControl where ParamCode='GENERALMESSAGE'"
        Dim rs As SqlDataReader = SKDATA(StrStr, MainCon)
        TxtSMSmsg.Text = ""
        ' With no GENERALMESSAGE row, the message box stays empty.
        If rs.Read Then
            TxtSMSmsg.Text = rs!ParamText & ""
        End If
        Me.CboProject = FillListView(Me.CboProject, 550, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and Projectcode in(1,2) Order By ProjectCode", MainCon, "ALL")
        Me.CboProject.Focus()
    End Sub

    ''' <summary>
    ''' Makes the form an MDI child of MainForm and shows MainForm, so creating this form also
    ''' brings up its parent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = MainForm
        MainForm.Show()
    End Sub

    ''' <summary>
    ''' F1 reloads the project list and Enter builds the customer list. The Enter branch repeats the
    ''' F1 branch of LstAll_KeyDown, then clears LblHelp and moves focus to LstAll.
    ''' </summary>
    Private Sub CboProject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboProject.KeyDown
        Dim I As Integer
        Dim Str As String
        If e.KeyCode = Keys.F1 Then
            Me.CboProject = FillListView(Me.CboProject, 550, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N'   and Projectcode in(1,2)  Order By ProjectCode", MainCon, "ALL")
        Else
            If e.KeyCode = Keys.Enter Then
                Str = ""

                With CboProject
                    If .Items(0).Checked = True Then
                    Else
                        For I = 1 To .Items.Count - 1
                            If .Items(I).Checked = True Then
                                If Val(Trim(Mid(.Items(I).Text, InStr(Trim(.Items(I).Text), "`") + 1))) = 1 Then
                                    If Trim(Str) <> "" Then Str = Str & " Or "
                                    Str = Str & " isnull(Savings,'')='Y' "
                                ElseIf Val(Trim(Mid(.Items(I).Text, InStr(Trim(.Items(I).Text), "`") + 1))) = 2 Then
                                    If Trim(Str) <> "" Then Str = Str & " Or "
                                    Str = Str & " isnull(Loan,'')='Y' "
                                ElseIf Val(Trim(Mid(.Items(I).Text, InStr(Trim(.Items(I).Text), "`") + 1))) = 3 Then
                                    If Trim(Str) <> "" Then Str = Str & " Or "
                                    Str = Str & " isnull(Accounts,'')='Y' "
                                ElseIf Val(Trim(Mid(.Items(I).Text, InStr(Trim(.Items(I).Text), "`") + 1))) = 4 Then
                                    If Trim(Str) <> "" Then Str = Str & " Or "
                                    Str = Str & " isnull(Jewellers,'')='Y' "
                                End If
                            End If
                        Next
                    End If
                End With
                If Trim(Str) <> "" Then Str = " and (" & Str & ") "
                cusflx.Clear()
                ' This is only a reminder to review the loaded text before sending; the list is
                ' built either way.
                If Trim(Me.TxtSMSmsg.Text) <> "" Then MsgBox("Kindly Check the Message")

                SKCLEAR("GENERALSMS" & Trim(Node_Id), MainCon)

                StrStr = "select (select top 1 Rno from customer where cell=d.cell) Rno,(select top 1 cusname from customer where cell=d.cell) CusName,(select top 1 Cuscode from customer where cell=d.cell) Cuscode,(select top 1 Phone from customer where cell=d.cell) Phone,Cell,(select top 1 EMAIL from customer where cell=d.cell) EMAIL into GENERALSMS" & Trim(Node_Id) & _
                " from customer d where isnull(de,'')<>'Y' and isnull(CusName,'')<>'' and isnull(Cell,'')<>''  " + Str + " group by Cell "

                If SKCREATE(StrStr, MainCon) = False Then
                    MsgBox("Create Error Kindly ReTry")
                    Exit Sub
                End If

                StrStr = "select count(*) cnt from GENERALSMS" & Trim(Node_Id)
                Dim Cnt As Long = 0
                Dim rs As SqlDataReader = SKDATA(StrStr, MainCon)
                If rs.Read Then
                    Cnt = Val(rs!Cnt & "")
                End If

                StrStr = "select Rno,CusName,Cuscode,Phone,Cell,EMAIL from GENERALSMS" & Trim(Node_Id) & " order by CusName"
                rs = SKDATA(StrStr, MainCon)
                With LstAll
                    .Clear()        'Clear the previous items
                    .Items.Clear()
                    .Columns.Add("RNo", 20, HorizontalAlignment.Left)
                    .Columns.Add("Person Name", 300, HorizontalAlignment.Left)
                    .Columns.Add("Sof", 0, HorizontalAlignment.Left)
                    .Columns.Add("cof", 0, HorizontalAlignment.Left)
                    .Columns.Add("Address", 0, HorizontalAlignment.Left)
                    .Columns.Add("Address", 0, HorizontalAlignment.Left)
                    .Columns.Add("Address", 0, HorizontalAlignment.Left)
                    .Columns.Add("Birth Date", 0, HorizontalAlignment.Left)
                    .Columns.Add("Person", 0, HorizontalAlignment.Left)
                    .Columns.Add("Mobile", 150, HorizontalAlignment.Left)
                    .Columns.Add("Email", 0, HorizontalAlignment.Left)
                    .Columns.Add("Category", 0, HorizontalAlignment.Left)
                    .Columns.Add("Cuscode", 100, HorizontalAlignment.Left)
                    .Columns.Add("Phone", 0, HorizontalAlignment.Left)

                    R = 0
                    While rs.Read
                        .Items.Add(IIf(rs!Rno & "" = "", "", rs!Rno))
                        .Items(R).SubItems.Add(0).Text = IIf(rs!CusName & "" = "", "", rs!CusName)
                        .Items(R).SubItems.Add(1).Text = ""
                        .Items(R).SubItems.Add(2).Text = ""
                        .Items(R).SubItems.Add(3).Text = ""
                        .Items(R).SubItems.Add(4).Text = ""
                        .Items(R).SubItems.Add(5).Text = ""
                        .Items(R).SubItems.Add(6).Text = ""
                        .Items(R).SubItems.Add(7).Text = ""
                        .Items(R).SubItems.Add(8).Text = IIf(rs!cell & "" = "", "", rs!cell)
                        .Items(R).SubItems.Add(9).Text = IIf(rs!EMAIL & "" = "", "", rs!EMAIL)
                        .Items(R).SubItems.Add(10).Text = ""
                        .Items(R).SubItems.Add(11).Text = IIf(rs!CusCode & "" = "", "", rs!CusCode)
                        .Items(R).SubItems.Add(12).Text = IIf(rs!phone & "" = "", "", rs!phone)
                        R = R + 1
                        LblHelp.Text = "Processing  " & R & " Out Of " & Cnt
                        LblHelp.Refresh()
                    End While
                End With
                ' Clearing the label here leaves LstAll_Enter free to show the key help when focus
                ' arrives.
                LblHelp.Text = ""
                Me.LstAll.Focus()
            End If
        End If
    End Sub

    Private Sub TxtSMSmsg_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSMSmsg.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Called with 1 from Enter handlers and 0 from Leave handlers, so a focused box gets a light
    ''' fill and turns white again when left. The property is set late-bound on Object, so it works
    ''' for any control with a backcolor property.
    ''' </summary>
    Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.backcolor = Color.FromArgb(255, 224, 192)
        Else
            Str.backcolor = White
        End If
    End Sub
    ''' <summary>
    ''' Enter accepts a trimmed message of 1 to 150 characters and moves focus to the SMS button. F1
    ''' replaces the text with the stored GENERALMESSAGE parameter, as Load does.
    ''' </summary>
    Private Sub TxtSMSmsg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSMSmsg.KeyDown
        Dim rs As SqlDataReader
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtSMSmsg.Text) = "" Then
                MsgBox("Fill SMS Message")
                Exit Sub
            End If
            ' A trimmed message of 151 characters is refused and focus stays in the box; one of
            ' 150 passes.
            If Len(Trim(TxtSMSmsg.Text)) > 150 Then
                MsgBox("Messaged Less than 150 Letters")
                Exit Sub
            Else
                Me.cmdSMS.Focus()
            End If
            'shocut key
        ElseIf e.KeyCode = Keys.F1 Then
            StrStr = "select * from ParamControl where ParamCode='GENERALMESSAGE'"
            rs = SKDATA(StrStr, MainCon)
            TxtSMSmsg.Text = ""
            If rs.Read Then
                TxtSMSmsg.Text = rs!ParamText & ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' The chosen path is only placed in TxtFile; loading starts when Enter is pressed there.
    ''' </summary>
    Private Sub CmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBrowse.Click
        SKOpenFileDialog.ShowDialog()
        Me.TxtFile.Text = SKOpenFileDialog.FileName
        Me.TxtFile.Focus()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub TxtFile_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFile.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter replaces the list with numbers read from the file in TxtFile, chosen by its last four
    ''' characters. The list is cleared before that check, so an unsupported name leaves it empty.
    ''' </summary>
    Private Sub TxtFile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFile.KeyDown
        If e.KeyCode = Keys.Enter Then
            With Me.LstAll
                .Clear()        'Clear the previous items
                .Items.Clear()
                .Columns.Add("RNo", 1, HorizontalAlignment.Left)
                .Columns.Add("Person Name", 300, HorizontalAlignment.Left)
                .Columns.Add("Sof", 0, HorizontalAlignment.Left)
                .Columns.Add("cof", 0, HorizontalAlignment.Left)
                .Columns.Add("Address", 0, HorizontalAlignment.Left)
                .Columns.Add("Address", 0, HorizontalAlignment.Left)
                .Columns.Add("Address", 0, HorizontalAlignment.Left)
                .Columns.Add("Birth Date", 0, HorizontalAlignment.Left)
                .Columns.Add("Person", 0, HorizontalAlignment.Left)
                .Columns.Add("Mobile", 150, HorizontalAlignment.Left)
                .Columns.Add("Email", 0, HorizontalAlignment.Left)
                .Columns.Add("Category", 0, HorizontalAlignment.Left)
                .Columns.Add("Cuscode", 100, HorizontalAlignment.Left)
                .Columns.Add("Phone", 0, HorizontalAlignment.Left)
                ' "book.xlsx" ends in "xlsx", which matches neither .TXT nor .XLS, so it falls
                ' through to the invalid-name message.
                If UCase(Trim(Strings.Right(Trim(Trim(Me.TxtFile.Text)), 4))) = ".TXT" Then
                    Dim CmdStr As String
                    R = 0
                    ' Each line of 10 or 11 characters after trimming becomes a row named BULK
                    ' SMS, with code 0 and the number in position 9.
                    FileOpen(1, Me.TxtFile.Text, OpenMode.Input, OpenAccess.Read, , Len(1))

                    Do While Not EOF(1)
                        CmdStr = LineInput(1)
                        If Len(Trim(CmdStr)) >= 10 And Len(Trim(CmdStr)) < 12 Then

                            ' The item text is the running count R, which starts at 0 for each
                            ' load.
                            .Items.Add(R)

                            .Items(R).SubItems.Add(0).Text = "BULK SMS"
                            .Items(R).SubItems.Add(1).Text = ""
                            .Items(R).SubItems.Add(2).Text = ""
                            .Items(R).SubItems.Add(3).Text = ""
                            .Items(R).SubItems.Add(4).Text = ""
                            .Items(R).SubItems.Add(5).Text = ""
                            .Items(R).SubItems.Add(6).Text = ""
                            .Items(R).SubItems.Add(7).Text = ""
                            .Items(R).SubItems.Add(8).Text = Trim(CmdStr)
                            .Items(R).SubItems.Add(9).Text = ""
                            .Items(R).SubItems.Add(10).Text = ""
                            .Items(R).SubItems.Add(11).Text = 0
                            .Items(R).SubItems.Add(12).Text = ""
                            R = R + 1

                        End If
                    Loop
                    ' Closing file number 1 here frees it for the address print, which uses the
                    ' same number.
                    FileClose(1)
                    Me.TxtSMSmsg.Focus()
                ElseIf UCase(Trim(Strings.Right(Trim(Trim(Me.TxtFile.Text)), 4))) = ".XLS" Then
                    Dim App As Object
                    App = CreateObject("Excel.application")
                    If App Is Nothing Then
                        MsgBox("It appears that Excel is not installed on this machine. " & _
                                "This operation requires MS Excel to be installed on this machine.", _
                                MsgBoxStyle.Critical)
                        Exit Sub
                    End If

                    Dim FilNam As String = Trim(Me.TxtFile.Text)
                    ' The workbook is opened read-only through late-bound Excel automation.
                    App.Application.Workbooks.Open(FilNam, , True)
                    ' The row count comes from the used range of the sheet named sheet1, while
                    ' values are read by index from the first worksheet. Both refer to the same
                    ' sheet only when sheet1 is first.
                    Dim EndRow As Long = App.Application.Worksheets("sheet1").UsedRange.Rows.Count
                    Dim EndCol As Long = App.Application.Worksheets("sheet1").UsedRange.Columns.Count
                    R = 0
                    Dim CmdStr As String
                    For Row As Integer = 1 To EndRow
                        ' An empty cell gives Nothing, which Trim turns into an empty string, so
                        ' it is skipped. A numeric cell is converted to its string form before the
                        ' length test.
                        CmdStr = App.Application.Worksheets(1).Cells(Row, 1).value

                        If Len(Trim(CmdStr)) >= 10 And Len(Trim(CmdStr)) < 12 Then

                            .Items.Add(R)

                            .Items(R).SubItems.Add(0).Text = "BULK SMS"
                            .Items(R).SubItems.Add(1).Text = ""
                            .Items(R).SubItems.Add(2).Text = ""
                            .Items(R).SubItems.Add(3).Text = ""
                            .Items(R).SubItems.Add(4).Text = ""
                            .Items(R).SubItems.Add(5).Text = ""
                            .Items(R).SubItems.Add(6).Text = ""
                            .Items(R).SubItems.Add(7).Text = ""
                            .Items(R).SubItems.Add(8).Text = Trim(CmdStr)
                            .Items(R).SubItems.Add(9).Text = ""
                            .Items(R).SubItems.Add(10).Text = ""
                            .Items(R).SubItems.Add(11).Text = 0
                            .Items(R).SubItems.Add(12).Text = ""
                            R = R + 1
                        End If
                    Next
                    App = Nothing
                    Me.TxtSMSmsg.Focus()
                Else
                    MsgBox("Invalid Filename Please Select Txt files (or) Xls File")
                End If
            End With
        End If
    End Sub

    Private Sub TxtFile_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFile.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFile.TextChanged

    End Sub

    ''' <summary>
    ''' Runs on each tick. Once MainForm's from-date is later than its to-date, the timer is stopped
    ''' so the message shows once, and End then terminates the whole application.
    ''' </summary>
    Private Sub SkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkTimer.Tick
        If MainForm.DtpFrDate.Value > MainForm.DtpToDate.Value Then
            SkTimer.Enabled = False
            MsgBox("License Expired")
            End
        End If
    End Sub


    ''' <summary>
    ''' Removes the key help that LstAll_Enter put in LblHelp.
    ''' </summary>
    Private Sub LstAll_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstAll.Leave
        Me.LblHelp.Text = ""
    End Sub

    Private Sub LstAll_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstAll.SelectedIndexChanged

    End Sub

    Private Sub TxtSMSmsg_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSMSmsg.Leave
        ' Returns the message box to white when focus leaves it.
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtSMSmsg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSMSmsg.TextChanged

    End Sub

    Private Sub TxtNodeNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNodeNo.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtNodeNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNodeNo.Leave
        ' Returns the node box to white; its text is read again only when cmdSMS_Click builds a
        ' row.
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtNodeNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtNodeNo.TextChanged

    End Sub

    Private Sub TxtPortNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPortNo.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtPortNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPortNo.Leave
        ' Returns the port box to white; its text is read again only when cmdSMS_Click builds a
        ' row.
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtPortNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPortNo.TextChanged

    End Sub

    Private Sub CboProject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboProject.SelectedIndexChanged

    End Sub
End Class
