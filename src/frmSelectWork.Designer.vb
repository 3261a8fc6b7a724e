<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectWork
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cmdContinue As System.Windows.Forms.Button
    Friend WithEvents lstWorkSheets As System.Windows.Forms.ListBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.lstWorkSheets = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'cmdContinue
        '
        Me.cmdContinue.Location = New System.Drawing.Point(64, 168)
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.Size = New System.Drawing.Size(64, 24)
        Me.cmdContinue.TabIndex = 0
        Me.cmdContinue.Text = "Continue"
        '
        'lstWorkSheets
        '
        Me.lstWorkSheets.Location = New System.Drawing.Point(16, 16)
        Me.lstWorkSheets.Name = "lstWorkSheets"
        Me.lstWorkSheets.Size = New System.Drawing.Size(168, 134)
        Me.lstWorkSheets.TabIndex = 1
        '
        'frmSelectWork
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(216, 206)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstWorkSheets, Me.cmdContinue})
        Me.Name = "frmSelectWork"
        Me.Text = "Select Worksheet..."
        Me.ResumeLayout(False)

    End Sub

End Class
