<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmarea
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LstValues = New System.Windows.Forms.ListBox()
        Me.TxtValue = New System.Windows.Forms.TextBox()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.CmdExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 25)
        Me.Label1.TabIndex = 0
        '
        'LstValues
        '
        Me.LstValues.Location = New System.Drawing.Point(12, 40)
        Me.LstValues.Name = "LstValues"
        Me.LstValues.Size = New System.Drawing.Size(360, 290)
        Me.LstValues.TabIndex = 3
        '
        'TxtValue
        '
        Me.TxtValue.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtValue.Location = New System.Drawing.Point(12, 340)
        Me.TxtValue.Name = "TxtValue"
        Me.TxtValue.Size = New System.Drawing.Size(360, 20)
        Me.TxtValue.TabIndex = 0
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(12, 370)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(90, 28)
        Me.CmdSave.TabIndex = 1
        Me.CmdSave.Text = "&SAVE"
        '
        'CmdExit
        '
        Me.CmdExit.Location = New System.Drawing.Point(108, 370)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(90, 28)
        Me.CmdExit.TabIndex = 2
        Me.CmdExit.Text = "E&XIT"
        '
        'frmarea
        '
        Me.ClientSize = New System.Drawing.Size(384, 410)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LstValues)
        Me.Controls.Add(Me.TxtValue)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me.CmdExit)
        Me.Name = "frmarea"
        Me.Text = "MASTER"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LstValues As System.Windows.Forms.ListBox
    Friend WithEvents TxtValue As System.Windows.Forms.TextBox
    Friend WithEvents CmdSave As System.Windows.Forms.Button
    Friend WithEvents CmdExit As System.Windows.Forms.Button
End Class
