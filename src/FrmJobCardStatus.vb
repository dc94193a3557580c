' Declares the designer half of a Windows Forms form: its controls as WithEvents fields, plus
' form-level state such as two SqlTransaction fields, an entry mode, receipt, year and reference
' values, and several flags. The constructor builds the controls through InitializeComponent
' before anything else can touch them. Dispose frees the component container when asked to, then
' always passes control to the base form. Importing SqlClient lets SqlTransaction be written
' without its namespace.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmJobCardStatus
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events, and Friend opens them to
    ''' other code in the same assembly.
    ''' </summary>
    Friend WithEvents CboRemarks As System.Windows.Forms.ComboBox
    Friend WithEvents CboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents FrameCustomer As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CboIMEINo As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents TxtAdvance As System.Windows.Forms.TextBox
    Friend WithEvents CboCompalaints As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtEstAmount As System.Windows.Forms.TextBox
    Friend WithEvents CboModel As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LblTrans As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Msf As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ChkFilter As System.Windows.Forms.CheckBox
    Friend WithEvents cboProject As System.Windows.Forms.ComboBox
    Friend WithEvents LblUserName As System.Windows.Forms.Label
    Friend WithEvents CboCashCounter As System.Windows.Forms.ComboBox

  ''' <summary>
  ''' Fields declared with Dim are private to the form and live as long as it does, so their values
  ''' carry over between event handlers.
  ''' </summary>
  Dim addressShow As Boolean, GiftCoupon As Boolean, YearNo As String
  Dim RecTotal As Double, Ecuscode As Double, RowSet As Integer, R As Integer
  Dim b As String, SkChk As Boolean, DefaultWt As Double, StrColumn As String
  Dim StrInsert As String
  ''' <summary>
  ''' Nothing in this code opens, commits or rolls back either transaction.
  ''' </summary>
  Dim TRANS As SqlTransaction
  Dim MAINS As SqlTransaction
  Dim EntMode As Integer
  Dim EReceiptNo As Long
  Dim EYearNo As String
  Dim ERefNo As Double
  Dim hCap As Integer
  Dim VehUpStaff As Double
  Dim PictSavname As String
  Dim DataFind As Boolean
  Dim RateCode As Integer
  Dim Travelsphone As String
  Dim CustomerMobile As String
  Dim Newentry As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose still runs if disposing the container
        ' throws.
        Try
            ' The disposing check skips managed cleanup during finalization, and the Nothing check
            ' covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
