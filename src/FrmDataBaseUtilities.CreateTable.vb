' Prepares the company's databases: it tags whole-number counters with the branch fraction, runs
' table-building procedures chosen by the company code, and adds unique nonclustered indexes to
' master tables and to year databases. createtable drives everything in one fixed sequence. After
' each stage it steps the SKBar progress bar, whether or not that stage applied to the current
' company. The year-database part runs twice: once with an empty StrData and once with StrData set
' to "BK". The database names come from compcode, StrData and the two-digit years of the DtpFrDate
' and DtpToDate pickers.
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

#Region "Procedure Section"
    ''' <summary>
    ''' Takes no arguments and returns nothing. It reads compcode, BranchTag, StrData, TranCon,
    ''' BackCon, MainCon and the two date pickers. The bar moves 21 times before the loop and 32
    ''' times in each of the loop's two passes, 85 steps in all. SKBar.Maximum must therefore sit at
    ''' least 85 above the bar's starting Value, because a ProgressBar throws
    ''' ArgumentOutOfRangeException when Value is set past Maximum.
    ''' </summary>
    Private Sub createtable()

        ' Every company check in this method compares UCase(Trim(compcode)), so letter case and
        ' surrounding spaces in the stored code do not matter. For this one code a message box is
        ' shown and End stops the process abruptly, so none of the steps below run.
        If UCase(Trim(compcode)) = "AVRSK" Then
            MsgBox("You Are A Cheating Company")
            End
        End If


        ''ALTER FOR ALL ERP

        'changed here to ensure that tran of one unit does not conflict with another unit
        ' BranchTag (conset) puts zeros that end the branch number in front of it, so branch 10 tags with .01, apart from branch 1's .1.

        SKCREATE("update BControl set RefNo=isnull(refno,0)+." & BranchTag & " where isnull(refno,0)-FLOOR(isnull(refno,0))=0", TranCon)
        ' Runs the same statement as the TranCon line against BackCon, so both copies of BControl
        ' get the tag. Worked case with BranchTag "1": RefNo 25 becomes 25.1, and a NULL RefNo
        ' counts as 0 and becomes 0.1. The where clause picks only values with no fractional part,
        ' so running this again leaves tagged rows unchanged instead of adding a second fraction.
        SKCREATE("update BControl set RefNo=isnull(refno,0)+." & BranchTag & " where isnull(refno,0)-FLOOR(isnull(refno,0))=0", BackCon)
        ' The Code table gets the same treatment on MainCon for three columns, each in its own
        ' statement. Each column is tested for a fraction on its own, so one tagged column does
        ' not stop the other two from being tagged.
        SKCREATE("update Code set cuscode=isnull(cuscode,0)+." & BranchTag & " where isnull(cuscode,0)-FLOOR(isnull(cuscode,0))=0", MainCon)
        SKCREATE("update Code set Operator=isnull(Operator,0)+." & BranchTag & " where isnull(Operator,0)-FLOOR(isnull(Operator,0))=0", MainCon)
        SKCREATE("update Code set AgentCode=isnull(AgentCode,0)+." & BranchTag & " where isnull(AgentCode,0)-FLOOR(isnull(AgentCode,0))=0", MainCon) ''ADDED ON 18/1/18

        ''END HERE


        TagType()
        ' Refresh repaints the bar at once, so progress shows while this long method keeps
        ' running. The stages just above and the three after it run for every company that gets
        ' past the first check.
        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()


        VendorVisit()
        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()


        ProductEnquiry()
        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()


        CentRateMaster()
        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()


        ' Shifts runs for any code in either list; the ElseIf only extends the list. A code in
        ' neither list skips the call, but the bar step below still happens, so every company
        ' gives the same step count.
        If UCase(Trim(compcode)) = "GIRIS" Or UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "YERCD" Or UCase(Trim(compcode)) = "HEADS" Or _
            UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "KOVIL" Or UCase(Trim(compcode)) = "HOANN" Then
            Shifts()
        ElseIf UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or _
            UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Then
            Shifts()
        End If

        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

        ' StaffAttndDetailss, StaffPerfomance, StaffESIPF and StaffSalary each use this same pair
        ' of lists with their own check. Their first list is shorter than the one used for Shifts.
        If UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "KOVIL" Or UCase(Trim(compcode)) = "HOANN" Then
            StaffAttndDetailss()
        ElseIf UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or _
           UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Then
            StaffAttndDetailss()
        End If

        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

        ' Same lists as above. Each staff stage is tested separately, so changing one list does
        ' not change the others.
        If UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "KOVIL" Or UCase(Trim(compcode)) = "HOANN" Then
            StaffPerfomance()
        ElseIf UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or _
             UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Then
            StaffPerfomance()
        End If

        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

        If UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "KOVIL" Or UCase(Trim(compcode)) = "HOANN" Then
            StaffESIPF()
        ElseIf UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or _
             UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Then
            StaffESIPF()
        End If

        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

        If UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "KOVIL" Or UCase(Trim(compcode)) = "HOANN" Then
            StaffSalary()
        ElseIf UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or _
             UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Then
            StaffSalary()
        End If

        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()


        ' StaffAttnd uses a different first list from the four staff stages above, while the
        ' second list matches theirs.
        If UCase(Trim(compcode)) = "GIRIS" Or UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "YERCD" Or UCase(Trim(compcode)) = "HEADS" Then
            StaffAttnd()
        ElseIf UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or _
           UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Then
            StaffAttnd()
        End If

        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

        ' Designation has no company check and always runs.
        Designation()
        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()


        ' VehSalaryMaster has a single list and no ElseIf, so codes from the longer lists above
        ' never reach it.
        If UCase(Trim(compcode)) = "GIRIS" Or UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "YERCD" Or UCase(Trim(compcode)) = "HEADS" Then
            VehSalaryMaster()
        End If

        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()


        ' QCMaster, ProductionMaster and BatchMaster are each gated on the same single code in
        ' separate checks. Each still gets its own bar step.
        If UCase(Trim(compcode)) = "SRR27" Then
            QCMaster()

        End If
        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

        If UCase(Trim(compcode)) = "SRR27" Then
            ProductionMaster()

        End If
        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

        If UCase(Trim(compcode)) = "SRR27" Then
            BatchMaster()

        End If
        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

        ' For the listed codes the three gift masters are created in this order. The single ElseIf
        ' code gets FINANCEFINANCEGIFTFIXMASTER instead, so no company gets both paths.
        If UCase(Trim(compcode)) = "GIRIS" Or UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "YERCD" Or UCase(Trim(compcode)) = "HEADS" Or _
          UCase(Trim(compcode)) = "SRR01" Or UCase(Trim(compcode)) = "CCCCC" Or UCase(Trim(compcode)) = "SRR03" Or UCase(Trim(compcode)) = "SRR25" _
          Or UCase(Trim(compcode)) = "SRR25" Or UCase(Trim(compcode)) = "SRR04" Or UCase(Trim(compcode)) = "SRR12" Or UCase(Trim(compcode)) = "SRR05" Or _
          UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or _
           UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Or UCase(Trim(compcode)) = "SRR06" Then
            GiftCouponMaster()
            FunctionMaster()
            GiftCouponLinkMaster()
        ElseIf UCase(Trim(compcode)) = "SRR02" Then
            FINANCEFINANCEGIFTFIXMASTER()
        End If

        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

        ' DrawFixMaster runs for one code only.
        If UCase(Trim(compcode)) = "AEJ12" Then
            DrawFixMaster()
        End If
        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

        ' FileMaster, LockerMaster and LockerTrans share one three-code list, each tested on its
        ' own.
        If UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "HOANN" Or UCase(Trim(compcode)) = "KOVIL" Then
            FileMaster()
        End If
        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()


        If UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "HOANN" Or UCase(Trim(compcode)) = "KOVIL" Then
            LockerMaster()
        End If
        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()


        If UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "HOANN" Or UCase(Trim(compcode)) = "KOVIL" Then
            LockerTrans()
        End If

        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

        ' GIFTFIXMASTER runs for its own two codes, separate from the gift master lists above.
        If UCase(Trim(compcode)) = "SRILJ" Or UCase(Trim(compcode)) = "SRR11" Then
            GIFTFIXMASTER()
        End If

        SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

        ' These master-table indexes run once, outside the loop. With no database prefix they land
        ' in whatever database MainCon is currently using. Every key includes RNO. SQL Server
        ' refuses a CREATE UNIQUE INDEX when an index of that name already exists on the table or
        ' when existing rows repeat the key.
        SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNCUSTOMER ON CUSTOMER (CUSCODE,RNO)", MainCon)
        SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNCUSTOMERDETAILS ON CUSTOMERDETAILS (CUSCODE,RNO)", MainCon)
        SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNOPERATOR ON OPERATOR (OPER_CODE,RNO)", MainCon)
        SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNRATEMASTER ON RATEMASTER (SUBCODE,EANCODE,RNO,MRP)", MainCon)
        SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNSUBRATEMASTER ON SUBRATEMASTER (SUBCODE,EANCODE,RNO,MRP)", MainCon)
        SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNPRODUCT ON PRODUCT (PROCODE,PRONAME,RNO)", MainCon)
        SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNSUBPRODUCT ON SUBPRODUCT (SUBCODE,SUBPRONAME,PROCODE,RNO)", MainCon)
        SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNEMAILTABLE ON EMAILTABLE (SENDDATE,EMAILID,CUSCODE,RNO)", MainCon)
        ' The SMS key includes MESSAGE as well as MOBILE and SENDDATE, so the same text to the
        ' same number on the same date with the same CUSCODE and RNO is rejected as a duplicate.
        SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNSMSTABLE ON SMSTable (SENDDATE,MOBILE,MESSAGE,CUSCODE,RNO)", MainCon)

        ' first and last fix two passes: I = 1, then I = 2.
        Dim I As Integer, first, last As Integer
        first = 1
        last = 2
        For I = first To last
            ' StrData is reset at the start of each pass: empty on the first pass, "BK" on the
            ' second. It is not declared here, so it still holds "BK" after the method ends. Every
            ' name built in the index statements below includes it.
            StrData = "BK"
            If I = 1 Then
                StrData = ""
            End If

            ' All three branches call PORDER and then PORDERRETURN. They differ only in which
            ' codes they accept.
            If UCase(Trim(compcode)) = "SRR01" Or UCase(Trim(compcode)) = "CCCCC" Or UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "GIRIS" Or UCase(Trim(compcode)) = "YERCD" Or UCase(Trim(compcode)) = "SRR03" Or _
           UCase(Trim(compcode)) = "SRR25" Or UCase(Trim(compcode)) = "SRR25" Or UCase(Trim(compcode)) = "SRR12" Or UCase(Trim(compcode)) = "SRR04" Or UCase(Trim(compcode)) = "SRR05" Or UCase(Trim(compcode)) = "SRR06" Or _
          UCase(Trim(compcode)) = "HEADS" Or UCase(Trim(compcode)) = "SKRUB" Then

                PORDER()
                PORDERRETURN()

            ElseIf UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or _
           UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then

                PORDER()
                PORDERRETURN()
            ElseIf UCase(Trim(compcode)) = "SRR08" Then
                PORDER()
                PORDERRETURN()

            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            ' VoucherTrans uses the same company list as the gift master stage before the loop.
            If UCase(Trim(compcode)) = "GIRIS" Or UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "YERCD" Or UCase(Trim(compcode)) = "HEADS" Or UCase(Trim(compcode)) = "SRR01" Or UCase(Trim(compcode)) = "CCCCC" _
             Or UCase(Trim(compcode)) = "SRR03" Or UCase(Trim(compcode)) = "SRR25" _
               Or UCase(Trim(compcode)) = "SRR25" Or UCase(Trim(compcode)) = "SRR04" Or UCase(Trim(compcode)) = "SRR12" Or UCase(Trim(compcode)) = "SRR05" Or _
             UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or _
                UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Or UCase(Trim(compcode)) = "SRR06" Then


                VoucherTrans()

            End If
            '''''''''''''''''''''''''''''''''''''''''''''''''''END HERE''''''''''
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()


            ' JewelCustRecd and EstJewelCustRecd have no company check and run on both passes.
            JewelCustRecd()
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            EstJewelCustRecd()
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()


            ' The empty Then makes this an exclusion: every company except this code runs
            ' Authentication.
            If UCase(Trim(compcode)) = "SRR58" Then

            Else


                Authentication()

            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()


            ' This is the reverse pattern: only this code runs JobWorks, and the empty Else does
            ' nothing for everyone else.
            If UCase(Trim(compcode)) = "SRR58" Then
                JobWorks()
            Else

            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            ' ScanTrans is skipped only for this code.
            If UCase(Trim(compcode)) = "SRR58" Then

            Else

                ScanTrans()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            ' WorkSchedule accepts the same three codes as the stages below it, plus one more.
            If UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "HOANN" Or UCase(Trim(compcode)) = "KOVIL" Or UCase(Trim(compcode)) = "AEJ12" Then
                WorkSchedule()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            If UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "HOANN" Or UCase(Trim(compcode)) = "KOVIL" Then
                ' VisitorsLog, InOutLog and FileTrans share the three-code list used for the file
                ' and locker masters.
                VisitorsLog()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            If UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "HOANN" Or UCase(Trim(compcode)) = "KOVIL" Then
                InOutLog()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            If UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "HOANN" Or UCase(Trim(compcode)) = "KOVIL" Then
                FileTrans()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            ' LabStockTrans and QCTestTrans are the first of several stages gated on this single
            ' code. Each is checked separately and keeps its own bar step.
            If UCase(Trim(compcode)) = "SRR27" Then
                LabStockTrans()

            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            If UCase(Trim(compcode)) = "SRR27" Then
                QCTestTrans()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            ' EstJewelCustRecdTmp is unconditional. It sits between the single-code stages and
            ' runs for every company on both passes.
            EstJewelCustRecdTmp()
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            If UCase(Trim(compcode)) = "SRR27" Then
                ' Indent, BControl, BranchIndent and PurchaseOrder repeat the single-code check
                ' one by one, in this order.
                Indent()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            If UCase(Trim(compcode)) = "SRR27" Then
                BControl()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            If UCase(Trim(compcode)) = "SRR27" Then
                BranchIndent()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            If UCase(Trim(compcode)) = "SRR27" Then
                PurchaseOrder()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            ' CamaraInvoice runs for two codes.
            If UCase(Trim(compcode)) = "SECUR" Or UCase(Trim(compcode)) = "SKSUN" Then
                CamaraInvoice()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            ' GiftCoupon uses the same list as the gift master stage. The masters are built once
            ' before the loop, while GiftCoupon runs on each pass.
            If UCase(Trim(compcode)) = "GIRIS" Or UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "YERCD" Or UCase(Trim(compcode)) = "HEADS" Or UCase(Trim(compcode)) = "SRR01" Or UCase(Trim(compcode)) = "CCCCC" Or _
               UCase(Trim(compcode)) = "SRR03" Or UCase(Trim(compcode)) = "SRR25" Or _
               UCase(Trim(compcode)) = "SRR25" Or UCase(Trim(compcode)) = "SRR04" Or UCase(Trim(compcode)) = "SRR12" Or UCase(Trim(compcode)) = "SRR05" Or _
               UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or _
                UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Or UCase(Trim(compcode)) = "SRR06" Then


                GiftCoupon()
            End If

            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            ' SalManIssue, ODSales and SalesMemo are each gated on the same single code.
            If UCase(Trim(compcode)) = "SRR06" Then
                SalManIssue()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            If UCase(Trim(compcode)) = "SRR06" Then
                ODSales()

            End If

            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()
            If UCase(Trim(compcode)) = "SRR06" Then
                SalesMemo()
            End If

            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            ' SusTrans runs for one code only.
            If UCase(Trim(compcode)) = "SRR10" Then
                SusTrans()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            ' Production, EstProduction, ProductionTran and EstProductionTran share one four-code
            ' list, tested once per stage.
            If UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "KOVIL" Or UCase(Trim(compcode)) = "HOANN" Then
                Production()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            If UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "KOVIL" Or UCase(Trim(compcode)) = "HOANN" Then
                EstProduction()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            If UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "KOVIL" Or UCase(Trim(compcode)) = "HOANN" Then
                ProductionTran()

            End If

            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()
            If UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "KOVIL" Or UCase(Trim(compcode)) = "HOANN" Then
                EstProductionTran()
            End If


            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            ' StockHand is skipped for this code and runs for all others.
            If UCase(Trim(compcode)) = "SRR58" Then

            Else


                StockHand()

            End If

            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()


            ' MemoTrans runs for two codes.
            If UCase(Trim(compcode)) = "SRR01" Or UCase(Trim(compcode)) = "CCCCC" Then
                MemoTrans()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            ' StaffCommission follows the same exclusion pattern as StockHand.
            If UCase(Trim(compcode)) = "SRR58" Then
            Else
                StaffCommission()
            End If
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()

            ' OrderBook always runs, and its bar step is the pass's last.
            OrderBook()
            SKBar.Value = SKBar.Value + 1 : SKBar.Refresh()


            ' The label is blanked on each pass before the index statements, which do not set it.
            LblTableName.Text = ""

            ' The database name is compcode, then StrData, then the last two characters of
            ' DtpFrDate formatted as "dd/MMM/yy", then the last two of DtpToDate. Mid(s, Len(s) -
            ' 1, 2) takes the final two characters, the two-digit year, whatever the month
            ' abbreviation's length. Worked case: From year 23 and To year 24 give compcode &
            ' "2324" on the first pass and compcode & "BK2324" on the second. The three-part name
            ' runs through MainCon, so that database must exist on MainCon's server.
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNSALES ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SALES (RECISSNO,RDATE,RNO)", MainCon)
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNSALESTMP ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SALESTMP (RECISSNO,RDATE,RNO)", MainCon)
            ' SALESRETURN and ESTSALES use the same RECISSNO, RDATE, RNO key as SALES, so an index
            ' name can be moved between these tables without changing the key.
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNSALESRETURN ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SALESRETURN (RECISSNO,RDATE,RNO)", MainCon)
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNESTSALES ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstSALES (RECISSNO,RDATE,RNO)", MainCon)
            ' COLLECTION and COLLECTIONTMP use the same key shape as the sales tables.
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNCOLLECTION ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.COLLECTION (RECISSNO,RDATE,RNO)", MainCon)
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNCOLLECTIONTMP ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.COLLECTIONTMP (RECISSNO,RDATE,RNO)", MainCon)

            ' OUTSTANDING and CUSTOMERPOINTS widen the key with BILLNO and CUSCODE. Several rows
            ' may share a receipt number, date and RNO as long as the bill or customer differs.
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNOUTSTANDING ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.OUTSTANDING (RECISSNO,RDATE,RNO,BILLNO,CUSCODE)", MainCon)
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNCUSTOMERPOINTS ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.CUSTOMERPOINTS (RECISSNO,RDATE,RNO,BILLNO,CUSCODE)", MainCon)
            ' The inventory tables key on TRANDATE instead of RDATE and add SUBCODE and PROCODE. A
            ' transaction can hold one row per product and subproduct pair under a single receipt.
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNINVENTORYTRANS ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.INVENTORYTRANS (RECISSNO,TRANDATE,RNO,SUBCODE,PROCODE)", MainCon)
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNBRANCHINVENTORYTRANS ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BRANCHINVENTORYTRANS (RECISSNO,TRANDATE,RNO,SUBCODE,PROCODE)", MainCon)
            ' INVENTORYTRANSTMP uses the same key as INVENTORYTRANS and BRANCHINVENTORYTRANS.
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNINVENTORYTRANSTMP ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.INVENTORYTRANSTMP (RECISSNO,TRANDATE,RNO,SUBCODE,PROCODE)", MainCon)
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNDPURCHASE ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.DPURCHASE (RECISSNO,RDATE,RNO)", MainCon)
            ' METALTRANS adds CUSCODE and BRANCH to the receipt key, so the same receipt number
            ' can repeat across branches or customers.
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNMETALTRANS ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.METALTRANS (RECISSNO,RDATE,RNO,CUSCODE,BRANCH)", MainCon)


            ' The SAV tables key on SAVNO and BRANCH. The master uses JDATE, and the two
            ' transaction tables add RECISSNO with RECDATE.
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNSAVMASTER ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SAVMASTER (SAVNO,JDATE,RNO,BRANCH)", MainCon)
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNSAVTRAN ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SAVTRAN (SAVNO,RECISSNO,RECDATE,RNO,BRANCH)", MainCon)
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNSAVTRANL ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SAVTRANL (SAVNO,RECISSNO,RECDATE,RNO,BRANCH)", MainCon)

            ' The LOAN tables follow the same shape as the SAV tables. The details and calculation
            ' tables leave out the date columns.
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNLOANMASTER ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.LOANMASTER (LOANNO,JDATE,RNO,BRANCH)", MainCon)
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNLOANTRAN ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.LOANTRAN (LOANNO,RECISSNO,RECDATE,RNO,BRANCH)", MainCon)
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNLOANTRANL ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.LOANTRANL (LOANNO,RECISSNO,RECDATE,RNO,BRANCH)", MainCon)
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNLOANDETAILS ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.LOANDETAILS (LOANNO,RNO,BRANCH)", MainCon)
            ' LOANCAL keys on RECISSNO without a date, unlike LOANTRAN.
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNLOANCAL ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.LOANCAL (LOANNO,RECISSNO,RNO,BRANCH)", MainCon)
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNLOANDETAILSL ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.LOANDETAILSL (LOANNO,RNO,BRANCH)", MainCon)
            ' ACHEADMASTER and OPENINGBAL key on CUSCODE, RNO and BRANCH. They are built in each
            ' year database on both passes, unlike the CUSTOMER index, which is built once on
            ' MainCon before the loop.
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNACHEADMASTER ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.ACHEADMASTER (CUSCODE,RNO,BRANCH)", MainCon)
            SKCREATE1("CREATE UNIQUE NONCLUSTERED INDEX IdxNOPENINGBAL ON " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.OPENINGBAL (CUSCODE,RNO,BRANCH)", MainCon)

        Next


    End Sub
#End Region
End Class
