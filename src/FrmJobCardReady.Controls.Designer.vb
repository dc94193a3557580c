Partial Class FrmJobCardReady
    Inherits System.Windows.Forms.Form

    Public WithEvents TxtPanNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtAdvance As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents LblCity As System.Windows.Forms.Label
    Public WithEvents TxtPhone As System.Windows.Forms.TextBox
    Public WithEvents TxtAddress3 As System.Windows.Forms.TextBox
    Public WithEvents CmdEdit As System.Windows.Forms.Button
    Public WithEvents TxtAddress2 As System.Windows.Forms.TextBox
    Public WithEvents CboCity As System.Windows.Forms.ComboBox
    Public WithEvents CmdDelete As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TxtEstAmount As System.Windows.Forms.TextBox
    Friend WithEvents CboModel As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents LblTrans As System.Windows.Forms.Label
    Public WithEvents TxtCusCode As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents CboArea As System.Windows.Forms.ComboBox
    Public WithEvents CmdAdd As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents TxtAddress1 As System.Windows.Forms.TextBox
    Public WithEvents TxtDoorNo As System.Windows.Forms.TextBox
    Friend WithEvents DtpToDate As System.Windows.Forms.DateTimePicker
    Public WithEvents TxtCo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtpFrDate As System.Windows.Forms.DateTimePicker
    Public WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents cboProject As System.Windows.Forms.ComboBox
    Friend WithEvents CboCashCounter As System.Windows.Forms.ComboBox
    Friend WithEvents ChkFilter As System.Windows.Forms.CheckBox
    Friend WithEvents Msf As C1.Win.C1FlexGrid.C1FlexGrid
    Public WithEvents TxtPincode As System.Windows.Forms.TextBox
    Public WithEvents TxtCellNo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
