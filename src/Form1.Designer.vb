<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdCompare = New System.Windows.Forms.Button()
        Me.cmdGetDB1 = New System.Windows.Forms.Button()
        Me.lblDB1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDB2 = New System.Windows.Forms.Label()
        Me.cmdGetDB2 = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.chkSetNum = New System.Windows.Forms.CheckBox()
        Me.txtMaxNum = New System.Windows.Forms.TextBox()
        Me.lblMax = New System.Windows.Forms.Label()
        Me.lblProcess = New System.Windows.Forms.Label()
        Me.llblInstructions = New System.Windows.Forms.LinkLabel()
        Me.lblFullVersion = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'cmdCompare
        '
        Me.cmdCompare.Location = New System.Drawing.Point(240, 216)
        Me.cmdCompare.Name = "cmdCompare"
        Me.cmdCompare.Size = New System.Drawing.Size(75, 23)
        Me.cmdCompare.TabIndex = 0
        Me.cmdCompare.Text = "Compare"
        '
        'cmdGetDB1
        '
        Me.cmdGetDB1.Location = New System.Drawing.Point(16, 32)
        Me.cmdGetDB1.Name = "cmdGetDB1"
        Me.cmdGetDB1.Size = New System.Drawing.Size(75, 23)
        Me.cmdGetDB1.TabIndex = 1
        Me.cmdGetDB1.Text = "Browse"
        '
        'lblDB1
        '
        Me.lblDB1.Location = New System.Drawing.Point(128, 32)
        Me.lblDB1.Name = "lblDB1"
        Me.lblDB1.Size = New System.Drawing.Size(320, 48)
        Me.lblDB1.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Select 1st Worksheet"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(200, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Worksheet 1:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(200, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Worksheet 2:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 16)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Select 2nd Worksheet"
        '
        'lblDB2
        '
        Me.lblDB2.Location = New System.Drawing.Point(128, 121)
        Me.lblDB2.Name = "lblDB2"
        Me.lblDB2.Size = New System.Drawing.Size(320, 48)
        Me.lblDB2.TabIndex = 15
        '
        'cmdGetDB2
        '
        Me.cmdGetDB2.Location = New System.Drawing.Point(16, 121)
        Me.cmdGetDB2.Name = "cmdGetDB2"
        Me.cmdGetDB2.Size = New System.Drawing.Size(75, 23)
        Me.cmdGetDB2.TabIndex = 14
        Me.cmdGetDB2.Text = "Browse"
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(360, 216)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(56, 23)
        Me.cmdExit.TabIndex = 1
        Me.cmdExit.Text = "Exit"
        '
        'chkSetNum
        '
        Me.chkSetNum.Checked = True
        Me.chkSetNum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSetNum.Enabled = False
        Me.chkSetNum.Location = New System.Drawing.Point(32, 216)
        Me.chkSetNum.Name = "chkSetNum"
        Me.chkSetNum.Size = New System.Drawing.Size(120, 24)
        Me.chkSetNum.TabIndex = 19
        Me.chkSetNum.Text = "Set Maximum Row"
        '
        'txtMaxNum
        '
        Me.txtMaxNum.Enabled = False
        Me.txtMaxNum.Location = New System.Drawing.Point(152, 216)
        Me.txtMaxNum.Name = "txtMaxNum"
        Me.txtMaxNum.Size = New System.Drawing.Size(40, 20)
        Me.txtMaxNum.TabIndex = 20
        Me.txtMaxNum.Text = "5"
        '
        'lblMax
        '
        Me.lblMax.Location = New System.Drawing.Point(29, 169)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(320, 16)
        Me.lblMax.TabIndex = 21
        '
        'lblProcess
        '
        Me.lblProcess.Location = New System.Drawing.Point(232, 246)
        Me.lblProcess.Name = "lblProcess"
        Me.lblProcess.Size = New System.Drawing.Size(128, 16)
        Me.lblProcess.TabIndex = 22
        '
        'llblInstructions
        '
        Me.llblInstructions.Location = New System.Drawing.Point(360, 6)
        Me.llblInstructions.Name = "llblInstructions"
        Me.llblInstructions.Size = New System.Drawing.Size(72, 16)
        Me.llblInstructions.TabIndex = 23
        Me.llblInstructions.TabStop = True
        Me.llblInstructions.Text = "Instructions"
        '
        'lblFullVersion
        '
        Me.lblFullVersion.AutoSize = True
        Me.lblFullVersion.Location = New System.Drawing.Point(32, 197)
        Me.lblFullVersion.Name = "lblFullVersion"
        Me.lblFullVersion.Size = New System.Drawing.Size(102, 13)
        Me.lblFullVersion.TabIndex = 24
        Me.lblFullVersion.TabStop = True
        Me.lblFullVersion.Text = "Click for Full Version"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(472, 266)
        Me.Controls.Add(Me.lblFullVersion)
        Me.Controls.Add(Me.llblInstructions)
        Me.Controls.Add(Me.lblProcess)
        Me.Controls.Add(Me.lblMax)
        Me.Controls.Add(Me.txtMaxNum)
        Me.Controls.Add(Me.chkSetNum)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblDB2)
        Me.Controls.Add(Me.cmdGetDB2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDB1)
        Me.Controls.Add(Me.cmdGetDB1)
        Me.Controls.Add(Me.cmdCompare)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Excel Worksheet Compare - Trial Version"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCompare As System.Windows.Forms.Button
    Friend WithEvents cmdGetDB1 As System.Windows.Forms.Button
    Friend WithEvents lblDB1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDB2 As System.Windows.Forms.Label
    Friend WithEvents cmdGetDB2 As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents chkSetNum As System.Windows.Forms.CheckBox
    Friend WithEvents txtMaxNum As System.Windows.Forms.TextBox
    Friend WithEvents lblMax As System.Windows.Forms.Label
    Friend WithEvents lblProcess As System.Windows.Forms.Label
    Friend WithEvents lblFullVersion As System.Windows.Forms.LinkLabel
    Friend WithEvents llblInstructions As System.Windows.Forms.LinkLabel
End Class
