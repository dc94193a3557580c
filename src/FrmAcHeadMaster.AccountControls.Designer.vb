Partial Class FrmAcHeadMaster
    Inherits System.Windows.Forms.Form

    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents TxtContactPerson As System.Windows.Forms.TextBox
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CboSubGroup As System.Windows.Forms.ComboBox
    Public WithEvents TxtIFSCCode As System.Windows.Forms.TextBox
    Public WithEvents fraCustomer As System.Windows.Forms.GroupBox
    Friend WithEvents cusflx As System.Windows.Forms.ListView
    Public WithEvents TxtContactNo As System.Windows.Forms.TextBox
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CboProject As System.Windows.Forms.ListView
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents TxtBankAcNo As System.Windows.Forms.TextBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents CboBank As System.Windows.Forms.ComboBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents CboCategory As System.Windows.Forms.ComboBox
    Public WithEvents LblCategory As System.Windows.Forms.Label
    Public WithEvents TxtCSTNo As System.Windows.Forms.TextBox
    Public WithEvents TxtServiceTaxNo As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents TxtTinNo As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents TxtCreditDays As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboAgent As System.Windows.Forms.ComboBox
    Public WithEvents CboSalutation As System.Windows.Forms.ComboBox
    Public WithEvents TxtDealerSeal As System.Windows.Forms.TextBox
    Public WithEvents LblDealearSeal As System.Windows.Forms.Label
    Public WithEvents CboGroup As System.Windows.Forms.ComboBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GBPersonal As System.Windows.Forms.GroupBox
    Public WithEvents cbomember As System.Windows.Forms.ComboBox
    Public WithEvents lblMember As System.Windows.Forms.Label
    Friend WithEvents ChildBirth As System.Windows.Forms.ListView
    Public WithEvents CboOccupation As System.Windows.Forms.ComboBox
End Class
