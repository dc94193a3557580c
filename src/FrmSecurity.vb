' Holds the designer-side part of the FrmSecurity form: disposal of its component container, the
' search text box, and form-level fields (SQL commands, transactions, menu text, flags and
' integers) visible to the rest of the partial class.
Imports System.Data.SqlClient
Imports System.Management
Imports OBVARIO.frmHome
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSecurity
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed parts are released only when disposing is True, and only if the designer
            ' built a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base Form is still released if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to this text box's events.
    ''' </summary>
    Friend WithEvents TxtSearch As System.Windows.Forms.TextBox

    Dim ErrDesc As String
    Dim ScanMenu As Boolean
    Dim MenuID As Integer
    Dim StrsqlN As SqlCommand
    Dim StrsqlTN As SqlCommand

    Dim StrMnuName As String
    Dim StrSubMenuText As String
    Dim StrMnuText As String

    Dim R As Integer
    Dim SkChk As Boolean
    Dim DefaultWt As Double

    Dim StrColumn As String
    Dim StrInsert As String

    Dim TRANS As SqlTransaction
    Dim MAINS As SqlTransaction
    Dim StrPass As Boolean


    Dim b As String
    Dim EntMode As Integer

    Dim SkCon As String
    Dim lblEOperCode As Double
    Dim lblEControlCode As String

    Dim j As Integer
    Dim h As Integer
    Dim k As Integer
    Dim l As Integer
    Dim m As Integer
    Dim n As Integer
    Dim p As Integer

End Class
