Partial Class FrmJobCardEntry
    Inherits System.Windows.Forms.Form

    Friend WithEvents CboBrand As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Public WithEvents CmdExit As System.Windows.Forms.Button
    Friend WithEvents CboStaff As System.Windows.Forms.ComboBox
    Public WithEvents cmdMain As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CboIMEINo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtAdvance As System.Windows.Forms.TextBox
    Friend WithEvents TxtJobCardNo As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents CboRemarks As System.Windows.Forms.ComboBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents CboCompalaints As System.Windows.Forms.ComboBox
    Friend WithEvents DtpTranDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtEstAmount As System.Windows.Forms.TextBox
    Friend WithEvents CboModel As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents LblTrans As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents CmdDelete As System.Windows.Forms.Button
    Public WithEvents CmdEdit As System.Windows.Forms.Button
    Public WithEvents CmdAdd As System.Windows.Forms.Button
    Friend WithEvents SkTimer As System.Windows.Forms.Timer
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents CmdSave As System.Windows.Forms.Button
    Public WithEvents CmdView As System.Windows.Forms.Button
    Friend WithEvents LblUserName As System.Windows.Forms.Label
    Friend WithEvents FrameCustomer As System.Windows.Forms.GroupBox
    Public WithEvents TxtPanNo As System.Windows.Forms.TextBox
    Public WithEvents TxtCusCode As System.Windows.Forms.TextBox
    Public WithEvents LblCity As System.Windows.Forms.Label
    Public WithEvents TxtPhone As System.Windows.Forms.TextBox
    Public WithEvents TxtAddress3 As System.Windows.Forms.TextBox
    Public WithEvents TxtAddress2 As System.Windows.Forms.TextBox
    Public WithEvents CboCity As System.Windows.Forms.ComboBox
End Class
