Partial Class FrmJobCardPendingReport
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Friend WithEvents TxtBalance As System.Windows.Forms.TextBox
    Public WithEvents CmdSave As System.Windows.Forms.Button
	Friend WithEvents LblTrans As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboStaff As System.Windows.Forms.ComboBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CboBrand As System.Windows.Forms.ComboBox
    Public WithEvents CmdAdd As System.Windows.Forms.Button
	Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents CboCompalaints As System.Windows.Forms.ComboBox
	Friend WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents LblAddress As System.Windows.Forms.Label
    Friend WithEvents CboRemarks As System.Windows.Forms.ComboBox
    Public WithEvents CmdEdit As System.Windows.Forms.Button
	Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CboIMEINo As System.Windows.Forms.ComboBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents CmdDelete As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label55 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents TxtAdvance As System.Windows.Forms.TextBox
    Public WithEvents cmdMain As System.Windows.Forms.Button
	Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtEstAmount As System.Windows.Forms.TextBox
    Friend WithEvents CboModel As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
	Friend WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents cusflx As C1.Win.C1FlexGrid.C1FlexGrid
    Public WithEvents Label52 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CboJobCardNo As System.Windows.Forms.ComboBox
    Friend WithEvents Msf As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TxtFinalAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblUserName As System.Windows.Forms.Label
    Friend WithEvents DtpRDate As System.Windows.Forms.DateTimePicker
    Public WithEvents TxtCusCode As System.Windows.Forms.TextBox
    Public WithEvents TxtPanNo As System.Windows.Forms.TextBox
    Friend WithEvents ChkFilter As System.Windows.Forms.CheckBox
    Friend WithEvents DtpDeliveryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
#End Region
End Class
