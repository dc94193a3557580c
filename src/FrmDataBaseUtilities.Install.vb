' Prepares the databases for one or more company codes over a financial period when Enter is
' pressed in the to-date picker. For each code it builds main, transaction and backup database
' names from the company code and the two-digit years of the from and to dates. It then reopens
' the shared MainCon, TranCon and BackCon connections against those databases and seeds default
' rows into Params, Metal, Category and both BControl tables, but only where they are missing.
' Some company codes expand into a fixed list of sibling codes that are handled in turn in the
' same run. The routine relies on compcode, MainStr, TranStr, BackStr and the MAINDB, TRANDB and
' BACKDB placeholders being set beforehand, and it ends the whole program when finished.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic

Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

#Region "Modify"
    ''' <summary>
    ''' Escape only hides the install frame, Enter runs the whole setup, and any other key is
    ''' ignored.
    ''' </summary>
    Private Sub DtptoDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpToDate.KeyDown
        If e.KeyCode = Keys.Escape Then
            FrameInstall.Visible = False
        ElseIf e.KeyCode = Keys.Enter Then
            ' The permission check runs first. When it leaves RetComP as DEMO, the frame is hidden
            ' and no connection is reopened and no row is written.
            SKPer.SKPerMision(compcode)
            If SKPer.RetComP = "DEMO" Then
                FrameInstall.Visible = False
                MsgBox("PYRATED VERSION")
                Exit Sub
            End If
            Dim TMPK, TMPSETCODE As Integer
            ' TmpCompCode keeps the code as entered, because compcode itself is overwritten inside
            ' the loop and the branch tests below must keep seeing the original value.
            TmpCompCode = UCase(Trim(compcode))
            ' TMPK is the last loop index, so TMPK+1 codes are processed. SRR09 gives four passes,
            ' SRR15 three, SRR06 ten, and SRR20, SRR01, SRR11 and SRR04 two each. Any other code
            ' leaves TMPK at its Integer default of 0, which gives a single pass for compcode
            ' alone.
            If UCase(Trim(TmpCompCode)) = "SRR09" Then
                TMPK = 3
            ElseIf UCase(Trim(TmpCompCode)) = "SRR15" Then
                TMPK = 2
            ElseIf UCase(Trim(TmpCompCode)) = "SRR20" Then
                TMPK = 1
            ElseIf UCase(Trim(TmpCompCode)) = "SRR01" Then
                TMPK = 1
            ElseIf UCase(Trim(TmpCompCode)) = "SRR11" Then
                TMPK = 1
            ElseIf UCase(Trim(TmpCompCode)) = "SRR04" Then
                TMPK = 1
            ElseIf UCase(Trim(TmpCompCode)) = "SRR06" Then
                TMPK = 9
            End If
            ' Pass 0 never changes compcode, so the entered company is always processed first.
            ' Later passes switch compcode to the next sibling code before any database name is
            ' built; for example, SRR09 runs SRR09, then SRR13, SRR14 and SRR18.
            For TMPSETCODE = 0 To TMPK
                If UCase(Trim(TmpCompCode)) = "SRR09" Then
                    If TMPSETCODE = 1 Then
                        compcode = "SRR13"
                    ElseIf TMPSETCODE = 2 Then
                        compcode = "SRR14"
                    ElseIf TMPSETCODE = 3 Then
                        compcode = "SRR18"
                    End If
                ElseIf UCase(Trim(TmpCompCode)) = "SRR15" Then
                    If TMPSETCODE = 1 Then
                        compcode = "SRR16"
                    ElseIf TMPSETCODE = 2 Then
                        compcode = "SRR17"
                    End If
                ElseIf UCase(Trim(TmpCompCode)) = "SRR06" Then
                    If TMPSETCODE = 1 Then
                        compcode = "SRR35"
                    ElseIf TMPSETCODE = 2 Then
                        compcode = "SRR36"
                    ElseIf TMPSETCODE = 3 Then
                        compcode = "SRR37"
                    ElseIf TMPSETCODE = 4 Then
                        compcode = "SRR38"
                    ElseIf TMPSETCODE = 5 Then
                        compcode = "SRR39"
                    ElseIf TMPSETCODE = 6 Then
                        compcode = "SRR40"
                    ElseIf TMPSETCODE = 7 Then
                        compcode = "SRR42"
                    ElseIf TMPSETCODE = 8 Then
                        compcode = "SRR43"
                    ElseIf TMPSETCODE = 9 Then
                        compcode = "SRR44"
                    End If
                ElseIf UCase(Trim(TmpCompCode)) = "SRR20" Then
                    If TMPSETCODE = 1 Then
                        compcode = "SRR19"
                    End If
                ElseIf UCase(Trim(TmpCompCode)) = "SRR04" Then
                    If TMPSETCODE = 1 Then
                        compcode = "SRR05"
                    End If
                ElseIf UCase(Trim(TmpCompCode)) = "SRR01" Then
                    If TMPSETCODE = 1 Then
                        compcode = "CCCCC"
                    End If
                ElseIf UCase(Trim(TmpCompCode)) = "SRR11" Then
                    If TMPSETCODE = 1 Then
                        compcode = "DDDDD"
                    End If
                End If

                ' The database names follow fixed patterns: code+MAIN for the main database, the
                ' code plus the from-year and to-year digits for the transaction database, and
                ' code+BK plus the same four digits for the backup. Mid from position Len-1 for
                ' two characters takes the last two characters of the dd/MMM/yy text, which is the
                ' year. With SRR09 and years ending in 24 and 25, this gives SRR09MAIN, SRR092425
                ' and SRR09BK2425.
                TmpMainDB = compcode & "MAIN"
                TmpTranDB = compcode & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2)
                TmpBackDb = compcode & "BK" & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2)
                Dim BackUpStr, tmpStr, TranBackUpStr, MainBackUpStr As String
                BackUpStr = ""
                TranBackUpStr = ""
                MainBackUpStr = ""
                tmpStr = MainStr

                ' The stored connection string is used as a template. Every occurrence of the name
                ' held in MAINDB is replaced with this pass's main database, and since the result
                ' goes into tmpStr, MainStr itself stays unchanged for the next pass.
                tmpStr = Replace(tmpStr, MAINDB, TmpMainDB)
                BackUpStr = tmpStr
                ' The connection is closed before its ConnectionString is reassigned, because
                ' ADO.NET connections refuse a new connection string while open. If Open fails,
                ' the exception leaves this handler and the remaining passes do not run.
                If MainCon.State <> ConnectionState.Closed Then MainCon.Close()
                MainCon.ConnectionString = tmpStr
                MainCon.Open()

                ' The same template swap is applied to the transaction connection, replacing the
                ' TRANDB name with this pass's year-suffixed database.
                tmpStr = TranStr
                tmpStr = Replace(tmpStr, TRANDB, TmpTranDB)
                TranBackUpStr = tmpStr
                If TranCon.State <> ConnectionState.Closed Then TranCon.Close()
                TranCon.ConnectionString = tmpStr
                TranCon.Open()

                ' The backup connection is repointed in the same way, using the BACKDB placeholder
                ' and the BK-infixed name.
                tmpStr = BackStr
                tmpStr = Replace(tmpStr, BACKDB, TmpBackDb)
                MainBackUpStr = tmpStr
                If BackCon.State <> ConnectionState.Closed Then BackCon.Close()
                BackCon.ConnectionString = tmpStr
                BackCon.Open()

                ' DefaultBranch is read after all three connections are repointed. Val turns a
                ' missing or non-numeric value into 0.
                DefaultBranch = Val(SKPARAMCONTROL("DEFAULTBRANCHCODE", "ParamLong"))
                ' SKCount is set before emp() and createtable() run, and then becomes the progress
                ' bar's maximum. The bar restarts at 0 on every pass.
                SKCount = 86
                emp()
                SKBar.Visible = True
                SKBar.Maximum = SKCount
                SKBar.Value = 0
                createtable()
                ' Each Params default follows one pattern: look for the row, and only if it is
                ' absent bump code.ParamCode, read it back and insert the row with that number.
                ' The update comes before the select so that the new row gets the freshly
                ' incremented value; for example, a null ParamCode becomes 1 and CUSTOMER is
                ' inserted with code 1. If the code table has no row, the update changes nothing,
                ' Read returns False and no Params row is added.
                Rs = SKDATA("select * from params where isnull(category,'')='CUSTOMER'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("update code set ParamCode=isnull(Paramcode,0)+1", MainCon)
                    Rs = SKDATA("select * from code", MainCon)
                    If Rs.Read = True Then
                        SKCREATE("Insert into Params(Category,code) Values ('CUSTOMER'," & Val(Trim(Rs.Item("paramcode") & "")) & ")", MainCon)
                    End If
                End If
                ' AREA and CITY both use the literal <NA> and draw successive ParamCode numbers,
                ' so on a fresh database they follow CUSTOMER with codes 2 and 3.
                Rs = SKDATA("select * from params where isnull(area,'')='<NA>'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("update code set ParamCode=isnull(Paramcode,0)+1", MainCon)
                    Rs = SKDATA("select * from code", MainCon)
                    If Rs.Read = True Then
                        SKCREATE("Insert into Params(AREA,code) Values ('<NA>'," & Val(Trim(Rs.Item("paramcode") & "")) & ")", MainCon)
                    End If
                End If
                Rs = SKDATA("select * from params where isnull(city,'')='<NA>'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("update code set ParamCode=isnull(Paramcode,0)+1", MainCon)
                    Rs = SKDATA("select * from code", MainCon)
                    If Rs.Read = True Then
                        SKCREATE("Insert into Params(CITY,code) Values ('<NA>'," & Val(Trim(Rs.Item("paramcode") & "")) & ")", MainCon)
                    End If
                End If

                ' The remaining Params defaults each fill a single column. The existence test
                ' looks only at that column's value, so any existing row holding the same value in
                ' that column counts as present.
                Rs = SKDATA("select * from params where isnull(bloodgroup,'')='O +VE'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("update code set ParamCode=isnull(Paramcode,0)+1", MainCon)
                    Rs = SKDATA("select * from code", MainCon)
                    If Rs.Read = True Then
                        SKCREATE("Insert into Params(BLOODGROUP,code) Values ('O +VE'," & Val(Trim(Rs.Item("paramcode") & "")) & ")", MainCon)
                    End If
                End If

                Rs = SKDATA("select * from params where isnull(religion,'')='CHRISTIAN'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("update code set ParamCode=isnull(Paramcode,0)+1", MainCon)
                    Rs = SKDATA("select * from code", MainCon)
                    If Rs.Read = True Then
                        SKCREATE("Insert into Params(RELIGION,code) Values ('CHRISTIAN'," & Val(Trim(Rs.Item("paramcode") & "")) & ")", MainCon)
                    End If
                End If

                ' PERSON and SPOUSE share the MEMBER column but are checked and numbered
                ' separately, so each gets its own ParamCode.
                Rs = SKDATA("select * from params where isnull(member,'')='PERSON'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("update code set ParamCode=isnull(Paramcode,0)+1", MainCon)
                    Rs = SKDATA("select * from code", MainCon)
                    If Rs.Read = True Then
                        SKCREATE("Insert into Params(MEMBER,code) Values ('PERSON'," & Val(Trim(Rs.Item("paramcode") & "")) & ")", MainCon)
                    End If
                End If

                Rs = SKDATA("select * from params where isnull(member,'')='SPOUSE'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("update code set ParamCode=isnull(Paramcode,0)+1", MainCon)
                    Rs = SKDATA("select * from code", MainCon)
                    If Rs.Read = True Then
                        SKCREATE("Insert into Params(MEMBER,code) Values ('SPOUSE'," & Val(Trim(Rs.Item("paramcode") & "")) & ")", MainCon)
                    End If
                End If

                Rs = SKDATA("select * from params where isnull(occupation,'')='SOFTWARE'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("update code set ParamCode=isnull(Paramcode,0)+1", MainCon)
                    Rs = SKDATA("select * from code", MainCon)
                    If Rs.Read = True Then
                        SKCREATE("Insert into Params(OCCUPATION,code) Values ('SOFTWARE'," & Val(Trim(Rs.Item("paramcode") & "")) & ")", MainCon)
                    End If
                End If

                ' Metals are inserted with display orders 1 to 6 in this sequence, a one-letter
                ' code, Active Y and all six bill-number counters at 0. The lookups use lowercase
                ' names while the inserts store uppercase ones, so a rerun skips an existing metal
                ' only where the database collation compares text case-insensitively.
                Rs = SKDATA("select * from metal where isnull(metalname,'')='gold'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Metal(MetalName,Metalcode,Active,MetalOrder,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('GOLD','G','Y',1,0,0,0,0,0,0)", MainCon)
                End If
                Rs = SKDATA("select * from metal where isnull(metalname,'')='silver'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Metal(MetalName,Metalcode,Active,MetalOrder,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('SILVER','S','Y',2,0,0,0,0,0,0)", MainCon)
                End If
                Rs = SKDATA("select * from metal where isnull(metalname,'')='platinum'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Metal(MetalName,Metalcode,Active,MetalOrder,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('PLATINUM','P','Y',3,0,0,0,0,0,0)", MainCon)
                End If
                Rs = SKDATA("select * from metal where isnull(metalname,'')='stone'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Metal(MetalName,Metalcode,Active,MetalOrder,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('STONE','T','Y',4,0,0,0,0,0,0)", MainCon)
                End If
                Rs = SKDATA("select * from metal where isnull(metalname,'')='others'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Metal(MetalName,Metalcode,Active,MetalOrder,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('OTHERS','O','Y',5,0,0,0,0,0,0)", MainCon)
                End If
                Rs = SKDATA("select * from metal where isnull(metalname,'')='diamonds'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Metal(MetalName,Metalcode,Active,MetalOrder,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('DIAMONDS','D','Y',6,0,0,0,0,0,0)", MainCon)
                End If

                ' Categories are matched by categorycode. The VAT codes get Tax and PTax of 1 and
                ' the EXP codes get 0. Purity is 91.6 for the ornament codes, 99.9 for bars and 0
                ' for stone and diamond, and every bill-number counter starts at 0.
                Rs = SKDATA("select * from Category where isnull(categorycode,'')='GOVAT'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Category(CategoryName,categorycode,Active,Tax,PTax,Purity,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('GOLD ORNAMENTS VAT','GOVAT','Y',1,1,91.6,0,0,0,0,0,0)", MainCon)
                End If

                Rs = SKDATA("select * from Category where isnull(categorycode,'')='SOVAT'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Category(CategoryName,categorycode,Active,Tax,PTax,Purity,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('SILVER ORNAMENTS VAT','SOVAT','Y',1,1,91.6,0,0,0,0,0,0)", MainCon)
                End If
                Rs = SKDATA("select * from Category where isnull(categorycode,'')='GOEXP'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Category(CategoryName,categorycode,Active,Tax,Ptax,Purity,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('GOLD ORNAMENTS VAT EXEMPTED','GOEXP','Y',0,0,91.6,0,0,0,0,0,0)", MainCon)
                End If
                Rs = SKDATA("select * from Category where isnull(categorycode,'')='SOEXP'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Category(CategoryName,categorycode,Active,Tax,PTax,Purity,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('SILVER ORNAMENTS VAT EXEMPTED','SOEXP','Y',0,0,91.6,0,0,0,0,0,0)", MainCon)
                End If
                Rs = SKDATA("select * from Category where isnull(categorycode,'')='GBVAT'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Category(CategoryName,categorycode,Active,Tax,PTax,Purity,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('GOLD BAR VAT','GBVAT','Y',1,1,99.9,0,0,0,0,0,0)", MainCon)
                End If
                Rs = SKDATA("select * from Category where isnull(categorycode,'')='SBVAT'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Category(CategoryName,categorycode,Active,Tax,Ptax,Purity,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('SILVER BAR VAT','SBVAT','Y',1,1,99.9,0,0,0,0,0,0)", MainCon)
                End If

                ' Stone and diamond categories carry no purity, so only the tax flags differ
                ' between each VAT and exempted pair.
                Rs = SKDATA("select * from Category where isnull(categorycode,'')='STVAT'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Category(CategoryName,categorycode,Active,Tax,PTax,Purity,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('STONE VAT','STVAT','Y',1,1,0,0,0,0,0,0,0)", MainCon)
                End If
                Rs = SKDATA("select * from Category where isnull(categorycode,'')='STEXP'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Category(CategoryName,categorycode,Active,Tax,PTax,Purity,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('STONE VAT EXEMPTED','STEXP','Y',0,0,0,0,0,0,0,0,0)", MainCon)
                End If
                Rs = SKDATA("select * from Category where isnull(categorycode,'')='DIVAT'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Category(CategoryName,categorycode,Active,Tax,PTax,Purity,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('DIAMOND VAT','DIVAT','Y',1,1,0,0,0,0,0,0,0)", MainCon)
                End If
                Rs = SKDATA("select * from Category where isnull(categorycode,'')='DIEXP'", MainCon)
                If Rs.Read = False Then
                    SKCREATE("Insert into Category(CategoryName,categorycode,Active,Tax,PTax,Purity,SaleBillNo,SaleReturnBillno,PurchaseBillno,PurchaseReturnbillno,ReceiptBillno,IssueBillno) Values ('DIAMOND VAT EXEMPTED','DIEXP','Y',0,0,0,0,0,0,0,0,0)", MainCon)
                End If

                ' BControl sits in the transaction database and is reached through a three-part
                ' name built from the same code and year digits as TmpTranDB, while the query
                ' still runs on MainCon. A missing row is seeded with zero counters, YearControl
                ' set to the four year digits (2425 in the earlier example), Lok set to N and
                ' CardBillNo 0.
                Rs = SKDATA("select * from " & compcode & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl", MainCon)
                If Rs.Read = False Then
                    SKCREATE1("Insert into " & compcode & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl(DPurRecNo,DPurIssNo,RefNo,YearControl,Lok,CardBillNo) Values (0,0,0,'" & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & "','N',0)", MainCon)
                End If

                ' The backup database gets the same single BControl row, named with the BK infix
                ' exactly as TmpBackDb is.
                Rs = SKDATA("select * from " & compcode & "BK" & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl", MainCon)
                If Rs.Read = False Then
                    SKCREATE1("Insert into " & compcode & "BK" & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl(DPurRecNo,DPurIssNo,RefNo,YearControl,Lok,CardBillNo) Values (0,0,0,'" & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & "','N',0)", MainCon)
                End If

                ' The bar is shown as complete when the pass ends, whatever value it had reached
                ' during table creation and seeding.
                SKBar.Value = SKBar.Maximum
            Next
            ' End stops the whole application after the message, once every pass has finished, so
            ' the program must be started again before any further use.
            MsgBox("Modify Finished")
            End
            FrameInstall.Visible = False
        End If

    End Sub

#End Region
End Class
