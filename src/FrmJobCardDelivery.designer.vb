Partial Class FrmJobCardDelivery
    Inherits System.Windows.Forms.Form

    Public WithEvents LblDoorNo As System.Windows.Forms.Label
    Friend WithEvents cusflx As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CboJobCardNo As System.Windows.Forms.ComboBox
    Friend WithEvents TxtFinalAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DtpRDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpDeliveryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DtpTranDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FrameCustomer As System.Windows.Forms.GroupBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents TxtPanNo As System.Windows.Forms.TextBox
    Public WithEvents TxtCusCode As System.Windows.Forms.TextBox
    Public WithEvents LblCity As System.Windows.Forms.Label
    Public WithEvents TxtPhone As System.Windows.Forms.TextBox
    Public WithEvents TxtAddress3 As System.Windows.Forms.TextBox
    Public WithEvents TxtAddress2 As System.Windows.Forms.TextBox
    Public WithEvents CboCity As System.Windows.Forms.ComboBox
    Public WithEvents CboArea As System.Windows.Forms.ComboBox
    Public WithEvents TxtAddress1 As System.Windows.Forms.TextBox
    Public WithEvents TxtDoorNo As System.Windows.Forms.TextBox
    Public WithEvents TxtCo As System.Windows.Forms.TextBox
    Public WithEvents TxtName As System.Windows.Forms.TextBox
    Public WithEvents TxtPincode As System.Windows.Forms.TextBox
    Public WithEvents TxtCellNo As System.Windows.Forms.TextBox
    Public WithEvents LblCellNo As System.Windows.Forms.Label
    Public WithEvents LblPincode As System.Windows.Forms.Label
    Public WithEvents LblArea As System.Windows.Forms.Label
    Public WithEvents LblCo As System.Windows.Forms.Label
    Public WithEvents Label52 As System.Windows.Forms.Label
    Public WithEvents Label53 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label54 As System.Windows.Forms.Label
    Public WithEvents LblAddress As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblTrans As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label

End Class
