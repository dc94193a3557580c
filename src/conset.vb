' Keeps the program's shared state in one module, so any form can read or overwrite a value that
' another form set. It holds SQL Server and ADO connection objects next to string fields for
' servers, databases and connection text, and it holds user, company and branch settings, report
' filters and date ranges. It also holds a long run of Boolean flags named after forms and
' reports. Since every member is global, the order in which screens assign these fields decides
' what later code sees. Webcam capture constants and two Declare imports drive a capture window
' through SendMessage, and BranchTag turns DefaultBranch into a short digit tag.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Management

Partial Module conset

    ''' <summary>
    ''' WM_CAP has the same value as WM_USER (&amp;H400 = 1024). WM_CAP_SET_SCALE below therefore
    ''' comes out at 1077, which is one above SET_PREVIEWRATE's 1076 in the WM_CAP_START series. The
    ''' S suffix makes the literal a Short, and it widens to Integer when it is added to 53.
    ''' </summary>
    Public Const WM_CAP As Short = &H400S
    ''' <summary>
    ''' One KeyEventArgs carrying Keys.Enter, typed as EventArgs so it can be passed to any handler
    ''' that takes an EventArgs, and cast back to read the key. Every caller shares this single
    ''' instance. If a handler sets Handled or SuppressKeyPress on it, that value stays for every
    ''' later use.
    ''' </summary>
    Public E1 As System.EventArgs = New KeyEventArgs(Keys.Enter)
    ''' <summary>
    ''' No initializer, so it stays Nothing until some code assigns it. Any handler that receives it
    ''' before then gets a null EventArgs.
    ''' </summary>
    Public SKClick As System.EventArgs
    Public FindResult As String
    Public FindStr As String
    Public SMSPortNo As String
    Public Const WM_CAP_SET_SCALE As Integer = WM_CAP + 53
    ''' <summary>
    ''' SWP_NOSIZE (1), SWP_NOMOVE (2) and SWP_NOZORDER (4) are separate bits, so they combine with
    ''' Or. For example, SWP_NOMOVE Or SWP_NOSIZE = 3 keeps both position and size. HWND_BOTTOM is
    ''' an insert-after handle value rather than a flag, even though it shares the value 1 with
    ''' SWP_NOSIZE.
    ''' </summary>
    Public Const SWP_NOMOVE As Short = &H2S
    Public Const SWP_NOSIZE As Short = 1
    Public Const SWP_NOZORDER As Short = &H4S
    Public Const HWND_BOTTOM As Short = 1
    Public MainStr As String
    Public HeadMainStr As String

    Public TranStr As String
    Public HeadTranStr As String

    Public BackStr As String
    Public HeadBackStr As String

    Public MastStr As String
    Public ReturnSet As String
    Public SKCurDir As String

    Public ReturnSet1 As String
    Public ReturnSet2 As String
    Public ReturnSet3 As String
    Public ReturnSet4 As String
    Public LedReturnSet As String
    Public SKCompID As String
    Public HOServer As String
    Public HOCompCode As String
    Public HeadMainDB As String
    Public HeadTranDB As String
    Public HeadBackDB As String
    Public OFFLINESERVER As String
    ''' <summary>
    ''' Or-ing these two gives &amp;H50000000. As the dwStyle of capCreateCaptureWindow, that style
    ''' makes the capture window a shown child drawn inside hwndParent.
    ''' </summary>
    Public Const WS_CHILD As Integer = &H40000000
    Public Const WS_VISIBLE As Integer = &H10000000
    Public Const WM_USER As Integer = &H400
    ''' <summary>
    ''' Each capture message below is an offset from WM_USER (1024). DRIVER_CONNECT is 1034,
    ''' DRIVER_DISCONNECT 1035, FILE_SAVEDIB 1049, DLG_VIDEOFORMAT 1065, SET_PREVIEW 1074 and
    ''' SET_PREVIEWRATE 1076. These numbers are what SendMessage passes as wMsg to the capture
    ''' window.
    ''' </summary>
    Public Const WM_CAP_START As Integer = WM_USER
    Public Const WM_CAP_DRIVER_CONNECT As Integer = WM_CAP_START + 10
    Public Const WM_CAP_DRIVER_DISCONNECT As Integer = WM_CAP_START + 11
    Public Const WM_CAP_SET_PREVIEW As Integer = WM_CAP_START + 50
    Public Const WM_CAP_SET_PREVIEWRATE As Integer = WM_CAP_START + 52
    Public Const WM_CAP_DLG_VIDEOFORMAT As Integer = WM_CAP_START + 41
    Public Const WM_CAP_FILE_SAVEDIB As Integer = WM_CAP_START + 25

    Public ReportOrder As String

    ''' <summary>
    ''' Created through New when the module's fields are first initialized, then shared by every
    ''' caller for the rest of the run.
    ''' </summary>
    Public SKPer As New SKINDIAN.SKINDIANFORMAT
    ''' <summary>
    ''' A single ToolTip component shared by all forms. Text set for a control through it stays
    ''' attached until that control's text is replaced on this same instance.
    ''' </summary>
    Public StrToolTip As New ToolTip

    ''' <summary>
    ''' Each connection is created here with no connection string and in the closed state.
    ''' ConnectionString must be assigned before Open. Because every form works on these same
    ''' objects, one form closing, disposing or repointing a connection changes it for all the
    ''' others.
    ''' </summary>
    Public MainCon As New SqlConnection
    Public TranCon As New SqlConnection
    Public BackCon As New SqlConnection
    Public HeadMainCon As New SqlConnection
    Public HeadTranCon As New SqlConnection
    Public HeadBackCon As New SqlConnection
    ''' <summary>
    ''' A COM ADO connection created unopened, next to the SqlClient ones. It has to be given a
    ''' connection string and opened before any recordset work can use it.
    ''' </summary>
    Public ADOMainCon As New ADODB.Connection
    Public RunOpt As Boolean
    Public SchemeSelect As Boolean
    Public DbAttach As Boolean
    Public MainVisible As Boolean
    Public DublicateCusNameAllow As Boolean
    Public HeadOffice As Boolean

    ''' <summary>
    ''' Long is 64-bit in Visual Basic .NET, so this count does not overflow at Integer's
    ''' 2,147,483,647 limit.
    ''' </summary>
    Public RecordCount As Long

    Public FormCode As Long
    Public ViewCode As Long
    Dim li As Double
    ''' <summary>
    ''' Kept as a Double and read by BranchTag. It starts at 0 until assigned, and at 0 BranchTag
    ''' returns "0".
    ''' </summary>
    Public DefaultBranch As Double
    Public BootYN As Boolean
    Public StrSubProduct As String
    Public StrProduct As String
    Public CompanyID As String
    Public ProductionReportFilter As String
    Public BranchIssueFilter As String
    Public HDD_Serial As String
    Public HDD_Serial1 As String
    Public MB_serial As String
    Public HELPCONTENT As String
    Public CustSearch As String
    Public ReturnText As Double
    Public SavCashCode As Double
    Public SavBankcode As Double
    Public SavTransferCode As Double
    Public LoanCode As Double
    Public LoanCashCode As Double
    Public LoanBankcode As Double
    Public LoanInterestcode As Double
    Public LoanCommissioncode As Double

    Public strwidth As Long
    Public strheight As Long

    Public DepartMentcode As Double

    ''' <summary>
    ''' Date fields start at DateTime.MinValue until a form assigns them. A range built from FrDate
    ''' and ToDate before both are set therefore begins at that minimum.
    ''' </summary>
    Public FrDate As Date
    Public chkdate As Date

    Public ToDate As Date
    Public ServerDate As Date
    Public ap As String
    Public MAINDB As String
    Public pass As String
    Public email As String
    Public city As String
    Public add2 As String
    Public prnport As String
    Public pat As String
    Public compcode As String
    Public dirr As String
    Public COM As String
    Public spat As String
    Public add1 As String
    Public area As String
    Public phone As String
    Public server As String
    Public shortname As String
    Public TRANDB As String
    Public BACKDB As String
    Public TimeCaption As String
    Public PortNo As String

    Public DispSet As String
    Public PICTPATH As String
    Public LOANJEWELSPICTPATH As String
    Public upstaff As String
    Public Node_Id As String

    Public SKCompanyID As String

    Public SKFileCloseMessage As String

    Public SKFileCloseAccess As String
    Public PawnBrokHead As String
    ''' <summary>
    ''' Each of these Boolean flags starts False. Being module-level, a flag that one form sets
    ''' stays set until some code clears it, so every place that turns a flag on needs a matching
    ''' reset.
    ''' </summary>
    Public VCustomerform As Boolean
    Public VrmCustomerForm As Boolean

    Public VTransactionFrm As Boolean
    Public VTransactionRecFrm As Boolean

    Public VFrmSavDayBook As Boolean    'code for form view
    Public VFrmSavClosing As Boolean
    Public VFrmEstLoanClosing As Boolean
    Public VFrmEstSavClosing As Boolean
    Public VFrmSalesPurchase As Boolean
    Public VCashBankFrm As Boolean
    Public VFrmReOrder As Boolean
    Public VFrmEstimate As Boolean          'end
    Public VLedgerfrm As Boolean
    Public VFrmOperDepartMent As Boolean
    Public VfrmOperator As Boolean
    Public VFrmParamControl As Boolean
    Public VfrmBullion As Boolean
    Public VfrmHmcharges As Boolean
    Public VfrmProduct As Boolean
    Public VfrmSubProduct As Boolean
    Public VfrmTransactionfrmsodexo As Boolean
    Public VfrmLedgersodexo As Boolean

    Public VfrmCategory As Boolean
    Public VfrmLot As Boolean
    Public VfrmCashCounter As Boolean
    Public VfrmBranch As Boolean

    Public VfrmTaged As Boolean
    Public VfrmTagedPlusReport As Boolean
    Public VfrmTagedMinusReport As Boolean
    Public VFrmPDepartment As Boolean
    Public VFrmTagType As Boolean
    Public VfrmPCounter As Boolean
    Public VfrmAgentMaster As Boolean
    Public VfrmDSEMaster As Boolean
    Public VfrmCustomerForm As Boolean
    Public VfrmNewSavings As Boolean
    Public VFrmDepartMent As Boolean
    Public VFrmWorkScheduleTran As Boolean
    Public VfrmSavTransaction As Boolean
    Public VfrmLoanNew As Boolean
    Public VfrmLoanTransaction As Boolean
    Public VfrmLoanClosing As Boolean
    Public VfrmLoanNameWiseReport As Boolean

    Public VfrmLoanNameMetalWiseReport As Boolean
    Public VFrmSecurity As Boolean
    Public VfrmScheme As Boolean
    Public VfrmLoanScheme As Boolean

    Public VfrmSavBalanceSheet As Boolean
    Public VFrmHanmissionReport As Boolean
    Public VFrmCollectionReport As Boolean
    Public VFrmSavNameWiseReport As Boolean
    Public VFrmSavPenClosing As Boolean
    Public VFrmSavProfitLoss As Boolean
    Public VFrmSavTrialBalance As Boolean
    Public VFrmTrialBalance As Boolean
    Public VFrmSavingsAbstruct As Boolean
    Public VFrmLoanAbstruct As Boolean
    Public VFrmDataBaseUtilities As Boolean

    Public VFrmGeneralSms As Boolean
    Public VFrmSavOutStanding As Boolean
    Public VFrmOnline As Boolean

    Public VfrmYearEnd As Boolean
    Public VfrmSalary As Boolean
    Public VfrmSalaryMaster As Boolean
    Public VFrmCashBook As Boolean
    Public VFrmSavingsClosed As Boolean
    Public VFrmSalaryFile As Boolean

    Public VfrmStationaryTrans As Boolean
    Public VfrmHotelReceipts As Boolean
    Public VfrmHotelIssue As Boolean
    Public VfrmTeleRecIss As Boolean
    Public VfrmTeleIssue As Boolean
    Public VFrmCouponSales As Boolean
    Public VFrmEc As Boolean
    Public VFrmEcReceipt As Boolean
    Public VFrmRetailerActivationToCustomer As Boolean
    Public VFrmCellActivationReport As Boolean

    Public VFrmMotherReport As Boolean
    Public VFrmTeleStockReport As Boolean
    Public VfrmStationaryISS As Boolean
    Public VfrmStationaryBranch As Boolean
    Public VFrmStationaryStockReport As Boolean
    Public VFrmAttendance As Boolean
    Public VFrmCAFReceived As Boolean
    Public VFrmCAFRejected As Boolean
    Public VFrmLoanSelfClosed As Boolean
    Public VFrmLoanRemainder As Boolean
    Public VFrmCashCounterReport As Boolean

    Public VfrmSuperMarketProduct As Boolean
    Public VfrmSuperMarketSubProduct As Boolean
    Public VFrmHomeReport As Boolean
    Public VFrmVendorProduct As Boolean
    Public VFrmVendorVisit As Boolean
    Public VFrmRateMaster As Boolean
    Public VFrmbulkRate As Boolean

    Public VFrmSuperMarketSales As Boolean

    Public VFrmSuperMarketConversion As Boolean
    Public VFrmSuperMarketPurchase As Boolean
    Public VFrmEcRechargeTran As Boolean

    Public VFrmSuperMarketOutStanding As Boolean
    Public VFrmCashCounterTransactions As Boolean
    Public VFrmDailyTransactionReport As Boolean

    Public VFrmSuperMarketFreeMaster As Boolean
    Public VFrmSuperMarketSalesReturn As Boolean
    Public VFrmCashChequeReciptsPayments As Boolean

    Public VFrmDepositBook As Boolean
    Public VFrmDepositInterestPaid As Boolean
    Public VFrmDepositMaturity As Boolean
    Public VFrmDepositScheme As Boolean
    Public VFrmOutStandingPayment As Boolean
    Public VFrmOutStandingMulty As Boolean
    Public VFrmDueDateReport As Boolean
    Public VFrmBarcode As Boolean
    Public VFrmLoanDetails As Boolean
    Public VFrmSuperReOrder As Boolean

    Public VFrmVehicleExpenses As Boolean

    Public VFrmDepositAbstruct As Boolean
    Public VFrmDepositclosed As Boolean
    Public VFrmDepositNamewiseReport As Boolean
    Public VFrmDepositOutstanding As Boolean

    Public VFrmGiftIssue As Boolean
    Public VFrmPacking As Boolean
    Public VFrmSuperStockReport As Boolean
    Public VFrmItemMaster As Boolean
    Public VFrmOpeningStock As Boolean
    Public VFrmOutStandingReport As Boolean
    Public VFrmSuperOrder As Boolean
    Public VFrmDataTransfer As Boolean

    Public VFrmVehicleMaster As Boolean
    Public VFrmVehicleRateMaster As Boolean
    Public VFrmDriverMaster As Boolean
    Public VFrmSuperDeliveryNote As Boolean
    Public VFrmRejectionIn As Boolean
    Public VFrmOrderDelivery As Boolean
    Public VFrmSuperSales As Boolean
    Public VFrmCollectionMaster As Boolean
    Public VFrmBankMaster As Boolean
    Public VFrmSize As Boolean
    Public VFrmSuperTran As Boolean
    Public VFrmTravelsSlip As Boolean
    Public VFrmTravelsOrder As Boolean
    Public VFrmTravelsBill As Boolean

    Public VFrmSuperMarketRateDisc As Boolean
    Public VFrmSavCollectionRemainder As Boolean
    Public VFrmDeleteReport As Boolean
    Public VFrmDeleteReportWOSales As Boolean
    Public VFrmInventoryReport As Boolean
    Public VDieselOilExpenses As Boolean
    Public VFrmDivision As Boolean
    Public VFrmBadDebtsReport As Boolean
    Public VFrmPackageTour As Boolean
    Public VFrmSuperCommission As Boolean
    Public VFrmCustomerPointsTran As Boolean
    Public VFrmDriverOutStanding As Boolean
    Public VFrmDriverPayment As Boolean
    Public VFrmTravelsOffer As Boolean
    Public VFrmMaintain As Boolean
    Public VFrmStoneRecIss As Boolean
    Public VFrmMetalSplit As Boolean
    Public VFrmWeightCashConversion As Boolean
    Public VFrmDOPRateMaster As Boolean

    ''' <summary>
    ''' Starts at 0 until assigned. Any command timeout taken from it before then gets 0 rather than
    ''' a chosen number of seconds.
    ''' </summary>
    Public SqlTimeOut As Integer
    Public UserCode As Double
    Public LicenseValidDays As Long
    Public UserName As String
    Public StrMenuName As String
    Public DefaultBranchName As String
    Public REPORTFILTER As String
    Public GROUPCOMPANY As String
    Public StockFilter As String

    ''' <summary>
    ''' Shared message slots: whatever the last writer stored stays here for the next reader. A
    ''' caller that reads MsgReturn without clearing it first can see an earlier answer.
    ''' </summary>
    Public MsgInput As String
    Public MsgReturn As String
    Public MsgShow As String
    Public MsgFocus As String
    Public MsgMessage As String
    Public MsgTitle As String
    Public SeleProjectCode As Integer
    Public PrintFormat As Integer

    Public VFrmBranchReceipts As Boolean
    Public VFrmBarcodeText As Boolean
    Public VFrmVehicleRemainder As Boolean
    Public VFrmTravelsOfferRemainder As Boolean
    Public VFrmSuperBranchIssue As Boolean
    Public VFrmLoanValuation As Boolean
    Public VStoneDiaTaged As Boolean
    Public VFrmTaskManager As Boolean
    Public VFrmTagedReport As Boolean
    Public VFrmWorkHours As Boolean
    Public VFrmTagedScan As Boolean
    Public VFrmLoanStatus As Boolean
    Public VFrmSavingsStatus As Boolean
    Public VFrmVehicleProfitLoss As Boolean
    Public VFrmTravelsMissingKM As Boolean
    Public VFrmSuperComboOffer As Boolean
    Public VFrmProductEnquiry As Boolean
    Public VFrmDeletedReport As Boolean
    Public VFrmChitCollectorReport As Boolean
    Public VFrmOrderReport As Boolean
    Public VFrmCustomerSalesVisitReport As Boolean
    Public VFrmRestaurantSubProduct As Boolean
    Public VFrmRestaurantSales As Boolean
    Public VFrmRateMasterSpecial As Boolean
    Public VFrmVendorScheme As Boolean
    Public VFrmDataTransfers As Boolean
    Public VFrmTravelsMonthlyBill As Boolean
    Public VFrmVendorSchemeAdjt As Boolean
    Public VCheckList As Boolean
    Public VFrmCentRate As Boolean
    Public VFrmSubDivisionRateMaster As Boolean
    Public VFrmLedger As Boolean
    Public VFrmPackingSet As Boolean
    Public VFrmPackingTran As Boolean
    Public VFrmSalesReport As Boolean
    Public VFrmGiftTran As Boolean
    Public VFrmInspectionReport As Boolean
    Public VFrmSuperMarketSalesReport As Boolean
    Public VFrmPartlySalesReport As Boolean
    Public VFrmPurchaseReport As Boolean
    Public VFrmDataPosting As Boolean
    Public VFrmDataReceive As Boolean
    Public VFrmCamaraInvoice As Boolean
    Public VFrmGiftCouponMaster As Boolean
    ''' <summary>
    ''' String slots kept beside the Main, Tran and Back triples above, and like them filled at run
    ''' time. Nothing in this module opens a connection from them.
    ''' </summary>
    Public BranchMainStr As String
    Public BranchTranStr As String
    Public BranchBackStr As String
    Public VFrmGiftCouponTran As Boolean
    Public VFrmCashCounterReportJewellery As Boolean
    Public VFrmSMS As Boolean
    Public VFrmSavFixedSchemeBonus As Boolean
    Public VFrmSavPartlyCloseReport As Boolean
    Public VFrmGiftMaster As Boolean
    Public VFrmGiftPurchase As Boolean
    Public VFrmGiftIssued As Boolean
    Public VFrmStockCounterReport As Boolean
    Public VFrmStockCategoryReport As Boolean
    Public VFrmBudjet As Boolean
    Public VAreaMaster As Boolean
    Public VFrmAgentPointsTrans As Boolean
    Public VFrmSavSchemeGroup As Boolean
    Public VFrmFinanceNewChit As Boolean
    Public VFrmFinanceTran As Boolean
    Public VFrmDrawReport As Boolean
    Public VFrmSalesAnalizeCustomer As Boolean
    Public VFinanceNameWiseReport As Boolean
    Public VFrmFinanceDrawDenomination As Boolean
    Public VFrmFinanceCollectorReport As Boolean
    Public VFrmSuperMarketGiftMaster As Boolean
    Public VFrmBilling As Boolean
    Public VFrmFinanceClosing As Boolean
    Public VFrmColour As Boolean
    Public VFrmMasterImport As Boolean
    Public VFrmAnnexure1 As Boolean
    Public VFrmAnnexure1A As Boolean
    Public VFrmAnnexure2 As Boolean
    Public VFrmFunctionMaster As Boolean
    Public VFrmCamphorPurchase As Boolean
    Public VFrmCamphorPurchaseReturn As Boolean
    Public VFrmCamphorSales As Boolean
    Public VFrmCamphorSalesManIssue As Boolean
    Public VFrmCamphorCaseSlipEntry As Boolean
    Public VFrmCamphorOutDoorSales As Boolean
    Public VFrmCamphorSalesMemo As Boolean
    Public VFrmTransportMaster As Boolean
    Public VFrmTextileBilling As Boolean
    Public VFrmBranchReceiptsTaged As Boolean
    Public VFrmBranchSendTaged As Boolean
    Public VFrmSavTranEdit As Boolean
    Public VFrmFinalAc As Boolean
    Public VFrmDesignation As Boolean
    Public VFrmVendorWiseSalesReport As Boolean
    Public VFrmCustomerWiseSalesReport As Boolean
    Public VFrmHomeSalesReport As Boolean
    Public VFrmPurSalesCompareReport As Boolean
    Public VFrmStockStatement As Boolean
    Public VFrmPackingReport As Boolean
    Public VFrmMultyBilling As Boolean
    Public VFrmPurchaseRegister As Boolean
    Public VFrmSalesRegister As Boolean
    Public VFrmCatalogTaged As Boolean
    Public VFrmCatalogueReport As Boolean
    Public VFrmFestivalCustomer As Boolean
    Public VFrmSusTrans As Boolean
    Public VFrmShift As Boolean
    Public VFrmClosingStockValidation As Boolean
    Public VFrmOpeningmStockValidation As Boolean
    Public VFrmChequeReciptsPayments As Boolean
    Public VFrmAuthentication As Boolean
    Public VFrmPurchaseReturn As Boolean
    Public VFrmAnnexure3 As Boolean
    Public VFrmIncentiveReport As Boolean
    Public VFrmPurchaseGp As Boolean
    Public VFrmSalesGP As Boolean
    Public VFrmStockInWardReport As Boolean
    Public VFrmStockOutWardReport As Boolean
    Public VFrmSusTransAdjt As Boolean
    Public VFrmAttendanceTran As Boolean
    Public VFrmSuspenseReport As Boolean
    Public VFrmProductionDemo As Boolean
    Public VFrmMeltingIssue As Boolean
    Public VFrmMeltingGenerate As Boolean
    Public VFrmMeltingReceipt As Boolean
    Public VFrmMeltingPL As Boolean
    Public VFrmMeltingToStock As Boolean
    Public VFrmDrawDenomination As Boolean
    Public VFrmWorkSchedule As Boolean
    Public VFrmFileMaster As Boolean
    Public VFrmFileTransactions As Boolean
    Public VFrmInOut As Boolean
    Public VFrmVisitorsLog As Boolean
    Public VFrmIndent As Boolean
    Public VFrmIndentStatus As Boolean
    Public VFrmPurchaseOrder As Boolean
    Public VFrmPurchaseEnquiry As Boolean
    Public VFrmJournalTallyMethod As Boolean
    Public VFrmPurchaseReports As Boolean
    Public VFrmStockReports As Boolean
    Public VFrmStockTransfer As Boolean
    Public VFrmStockOutWard As Boolean
    Public VFrmStockInWard As Boolean
    Public VFrmQCMaster As Boolean
    Public VFrmQCTest As Boolean
    Public VFrmProductionMaster As Boolean
    Public VFrmBatchGenerate As Boolean
    Public VFrmBatchPacking As Boolean
    Public VFrmBatchQCTest As Boolean
    Public VFrmBatchReProcess As Boolean
    Public VFrmExtraMeterialsAdd As Boolean
    Public VFrmStockIssue As Boolean
    Public VFrmStockOpening As Boolean
    Public VFrmTextileBranchIssue As Boolean
    Public VFrmSavDrawEligibles As Boolean
    Public VFrmPharmaStockReport As Boolean
    Public VFrmPharmaVatReport As Boolean
    Public VFrmTaxShow As Boolean
    Public VFrmVoucher As Boolean
    Public VFrmVehicleTrans As Boolean
    Public VfrmVehicleName As Boolean
    Public VFrmStockPendingDownLoad As Boolean
    Public VFrmCarToken As Boolean
    Public VFrmMainRateMaster As Boolean
    Public VFrmDriverStatus As Boolean
    Public VFrmCustomerSuggestion As Boolean
    Public VFrmHouseAddress As Boolean
    Public VFrmHouseStreetAreaCity As Boolean
    Public VFrmHouseParty As Boolean
    Public VFrmPurchaseOrderReturn As Boolean
    Public VFrmHouseAdvanceRefund As Boolean
    Public VFrmHouseExpenses As Boolean
    Public VFrmHouseBankPayment As Boolean
    Public VFrmHouseAdvanceReceipt As Boolean
    Public VFrmHouseOtherReceipt As Boolean
    Public VFrmHouseRentReceipt As Boolean
    Public VFrmHouseDayBook As Boolean
    Public VFrmHouseAccountReport As Boolean
    Public VFrmHouseDueDateReport As Boolean
    Public VFrmPharmaRetailSales As Boolean
    Public VFrmPharmaRetailPurchase As Boolean
    Public VFrmPharmaRetailItemMaster As Boolean
    Public VFrmScheduleReport As Boolean
    Public VFrmMemoTrans As Boolean
    Public VFrmProductSearch As Boolean
    Public VFrmTrialBalances As Boolean
    Public VFrmItemMasters As Boolean
    Public VFrmHouseOtherPayment As Boolean
    Public VfrmSavAdvanceReceipt As Boolean
    Public VFrmCreditorJournal As Boolean
    Public VFrmPendingMessages As Boolean
    Public VFrmPriceList As Boolean
    Public VFrmSalesShopS As Boolean
    Public VFrmStockChange As Boolean
    Public VFrmStockTransferS As Boolean
    Public VFrmAreaLineMaster As Boolean
    Public VFrmTailoring As Boolean
    Public VFrmVendorWisePurchaseReport As Boolean
    Public VFrmStockSplit As Boolean
    Public VFrmStockIssueS As Boolean
    Public VFrmFrmCreditorsPurchase As Boolean
    Public VFrmOutstandingJournal As Boolean
    Public VFrmHousePartyReport As Boolean
    Public VFrmAnnexure5 As Boolean
    Public VFrmAnnexure7 As Boolean
    Public VFrmAnnexure8 As Boolean
    Public VFrmBankBook As Boolean
    Public VFrmKYC As Boolean
    Public VFrmSavCardLostEntry As Boolean
    Public VFrmSavDublicateCardIssue As Boolean

    Public VFrmJobCardEntry As Boolean
    Public VFrmJobCardReady As Boolean
    Public VFrmJobCardDelivery As Boolean
    Public VFrmJobCardPendingReport As Boolean
    Public VFrmJobCardReadyReport As Boolean
    Public VFrmJobCardDeliveredReport As Boolean
    Public VFrmJobCardStatus As Boolean
    Public VFrmJobCardReturnReport As Boolean
    Public VFrmJobCardReturnEntry As Boolean

    ''' <summary>
    ''' The "A" alias with a Declare statement marshals lpszWindowName as an ANSI string. The
    ''' returned Integer is the capture window's handle, and it is 0 when creation fails. That
    ''' handle is what later SendMessage calls take as hWnd, together with the WM_CAP_* values
    ''' above.
    ''' </summary>
    Public Declare Function capCreateCaptureWindow Lib "avicap32.dll" Alias "capCreateCaptureWindowA" (ByVal lpszWindowName As String, ByVal dwStyle As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hwndParent As Integer, ByVal nID As Integer) As Integer
    ''' <summary>
    ''' The ANSI alias matches the one above. Because lParam is ByRef As Integer, the address of the
    ''' caller's Integer variable is passed rather than its value. The return value is the message
    ''' result: for capture messages such as DRIVER_CONNECT, a nonzero result reports success.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer

    ''' <summary>
    ''' The decimal digits that tag a unit's whole counters with its DefaultBranch: zeros that end the branch number go in
    ''' front of it, so branch 10 gives "01", apart from branch 1's "1"; 3 gives "3" and 12 gives "12".
    ''' </summary>
    Public Function BranchTag() As String
        ' Under Option Strict Off, DefaultBranch is turned into a string for Val, which parses it
        ' back to a number. CStr then yields plain digits for whole values. TrimEnd removes every
        ' trailing zero, and PadLeft restores exactly that many zeros on the left, so the tag
        ' keeps the digit count of the branch number. For example, 100 becomes "1" and then "001",
        ' 250 becomes "25" and then "025", and 0 becomes an empty string and then "0". Branches 1,
        ' 10 and 100 thus give "1", "01" and "001", three different tags.
        Return CStr(Val(DefaultBranch)).TrimEnd("0"c).PadLeft(Len(CStr(Val(DefaultBranch))), "0"c)
    End Function


End Module
