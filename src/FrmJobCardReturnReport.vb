' Declares the designer half of a Windows form: its constructor, its Dispose override, its
' controls and form-level state fields. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before the base form cleans
' up. The plain Dim fields keep values such as year, receipt and reference numbers and two SQL
' transactions between event handlers.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class FrmJobCardReturnReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent has to run first, because every control field below is Nothing until it
    ''' does.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form's cleanup run even if disposing the container throws;
        ' when disposing is False, as on the finalizer path, the container is left alone.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, so assigning a new object to one of
    ''' these fields moves its handlers to that object.
    ''' </summary>
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CboIMEINo As System.Windows.Forms.ComboBox
    Friend WithEvents CboStaff As System.Windows.Forms.ComboBox
    Friend WithEvents CboBrand As System.Windows.Forms.ComboBox
    Friend WithEvents TxtAdvance As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents CboRemarks As System.Windows.Forms.ComboBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents CboCompalaints As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtEstAmount As System.Windows.Forms.TextBox
    Friend WithEvents CboModel As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents ChkFilter As System.Windows.Forms.CheckBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents LblTrans As System.Windows.Forms.Label
    Friend WithEvents Msf As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboProject As System.Windows.Forms.ComboBox
    Friend WithEvents SkTimer As System.Windows.Forms.Timer
    Friend WithEvents LblUserName As System.Windows.Forms.Label
    Friend WithEvents CboCashCounter As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' These Dim fields are private to the form and hold their defaults (False, 0 or Nothing) until
    ''' code assigns them; their values then persist across event handlers.
    ''' </summary>
    Dim addressShow As Boolean
    Dim GiftCoupon As Boolean
    Dim YearNo As String
    Dim RecTotal As Double
    Dim Ecuscode As Double
    Dim RowSet As Integer
    Dim R As Integer
    Dim b As String
    Dim SkChk As Boolean
    Dim DefaultWt As Double
    Dim StrColumn As String
    Dim StrInsert As String
    ''' <summary>
    ''' Both SqlTransaction fields start as Nothing, so a transaction must be assigned before either
    ''' one is used.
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
End Class
