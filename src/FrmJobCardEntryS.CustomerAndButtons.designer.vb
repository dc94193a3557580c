Partial Class FrmJobCardEntryS
    Inherits System.Windows.Forms.Form

    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents TxtPanNo As System.Windows.Forms.TextBox
    Public WithEvents TxtCusCode As System.Windows.Forms.TextBox
    Public WithEvents LblCity As System.Windows.Forms.Label
    Friend WithEvents CboBrand As System.Windows.Forms.ComboBox
    Public WithEvents TxtPhone As System.Windows.Forms.TextBox
    Public WithEvents TxtAddress3 As System.Windows.Forms.TextBox
    Public WithEvents CboCity As System.Windows.Forms.ComboBox
    Public WithEvents CboArea As System.Windows.Forms.ComboBox
    Public WithEvents TxtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents LblTrans As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents CmdSave As System.Windows.Forms.Button
    Public WithEvents CmdAdd As System.Windows.Forms.Button
    Public WithEvents TxtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents CmdView As System.Windows.Forms.Button
    Public WithEvents CmdEdit As System.Windows.Forms.Button
    Public WithEvents CmdDelete As System.Windows.Forms.Button
    Public WithEvents CmdExit As System.Windows.Forms.Button
    Public WithEvents cmdMain As System.Windows.Forms.Button
    Friend WithEvents SkTimer As System.Windows.Forms.Timer
    Friend WithEvents cboProject As System.Windows.Forms.ComboBox
    Public WithEvents TxtDoorNo As System.Windows.Forms.TextBox
    Public WithEvents TxtCo As System.Windows.Forms.TextBox
    Friend WithEvents CboCashCounter As System.Windows.Forms.ComboBox
    Public WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents ChkFilter As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents TxtPincode As System.Windows.Forms.TextBox
    Public WithEvents TxtCellNo As System.Windows.Forms.TextBox
    Friend WithEvents CboBranch As System.Windows.Forms.ComboBox
    Public WithEvents LblCellNo As System.Windows.Forms.Label
    Friend WithEvents SKSaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SKPrint As System.Drawing.Printing.PrintDocument
End Class
