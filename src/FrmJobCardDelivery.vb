' Designer half of a Windows Forms class: it frees the component container on dispose, builds the
' form's controls in the constructor, and holds print, save-file and print-dialog components plus
' form-wide fields for transactions, entry mode, receipt and year numbers, rate code and contact
' numbers.
Imports System.Data.SqlClient
Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmJobCardDelivery
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes base disposal run even if disposing the container throws.
        Try
            ' Managed components are released only on explicit disposal (disposing True) and only
            ' when a container exists.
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
    ''' WithEvents lets Handles clauses bind to these components' events.
    ''' </summary>
    Friend WithEvents SKPrint As System.Drawing.Printing.PrintDocument
    Friend WithEvents SKSaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SKPrintDialog As System.Windows.Forms.PrintDialog

    Dim addressShow As Boolean '----------- Address Table Show Status
    Dim GiftCoupon As Boolean
    Dim YearNo As String, RecTotal As Double, Ecuscode As Double
    Dim RowSet As Integer, R As Integer
    Dim b As String
    Dim SkChk As Boolean
    Dim DefaultWt As Double
    ''Entry MAin Query----------------------------------------''
    Private StrColumn As String
    Private StrInsert As String
    Dim TRANS As SqlTransaction
    Dim MAINS As SqlTransaction
    Dim EntMode As Integer
    Dim EReceiptNo As Long
    Dim EYearNo As String
    Dim ERefNo As Double
    Dim hCap As Integer           '---Address Table Caption Length

    Private VehUpStaff As Double  '-------Vehicle Updation Sendable Staff
    Dim PictSavname As String
    Dim DataFind As Boolean
    Dim RateCode As Integer
    Private Travelsphone As String
    Private CustomerMobile As String
    Dim Newentry As Boolean

    ''' <summary>
    ''' The constructor must call InitializeComponent before any control is used.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
