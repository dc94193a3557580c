' Declares a designer-generated Windows Forms class holding filter controls (combo boxes, date
' pickers, a check box, group boxes, a timer) and private state fields, including two SQL
' transactions. The constructor builds the controls through InitializeComponent, and Dispose
' releases the designer's component container before the base form cleans up.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmJobCardPendingReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field stays Nothing
    ''' until it assigns them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if releasing the components throws.
        Try
            ' Components are released only on explicit disposal; components can be Nothing when no
            ' designer component needed a container.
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
    ''' WithEvents lets methods declared with Handles attach to these controls, and assigning a new
    ''' control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents CboCashCounter As System.Windows.Forms.ComboBox
    Friend WithEvents DtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpTranDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DtpFrDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboProject As System.Windows.Forms.ComboBox
    Friend WithEvents FrameCustomer As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents SkTimer As System.Windows.Forms.Timer
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    Private addressShow As Boolean
    Private GiftCoupon As Boolean
    Private YearNo As String
    Private RecTotal As Double
    Private Ecuscode As Double
    Private RowSet As Integer
    Private R As Integer
    Private b As String
    Private SkChk As Boolean
    Private DefaultWt As Double

    Private StrColumn As String
    Private StrInsert As String

    ''' <summary>
    ''' Form-level fields keep a transaction alive between method calls, so one method can commit or
    ''' roll back what another began.
    ''' </summary>
    Private TRANS As SqlTransaction
    Private MAINS As SqlTransaction

    Private EntMode As Integer
    Private EReceiptNo As Long
    Private EYearNo As String
    Private ERefNo As Double
    Private hCap As Integer

    Private VehUpStaff As Double
    Private PictSavname As String

    Private DataFind As Boolean
    Private RateCode As Integer

    Private Travelsphone As String
    Private CustomerMobile As String
    Private Newentry As Boolean

End Class
