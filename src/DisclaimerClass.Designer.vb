<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DisclaimerClass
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DisclaimerClass))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxDisclaimer = New System.Windows.Forms.TextBox()
        Me.TextBoxRegkey = New System.Windows.Forms.TextBox()
        Me.TextBoxRegVal = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonAccept = New System.Windows.Forms.Button()
        Me.ButtonDecline = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(40, 100)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 19)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Disclaimer"
        '
        'TextBoxDisclaimer
        '
        Me.TextBoxDisclaimer.BackColor = System.Drawing.Color.White
        Me.TextBoxDisclaimer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDisclaimer.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBoxDisclaimer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDisclaimer.Location = New System.Drawing.Point(40, 121)
        Me.TextBoxDisclaimer.Multiline = True
        Me.TextBoxDisclaimer.Name = "TextBoxDisclaimer"
        Me.TextBoxDisclaimer.ReadOnly = True
        Me.TextBoxDisclaimer.Size = New System.Drawing.Size(662, 174)
        Me.TextBoxDisclaimer.TabIndex = 11
        Me.TextBoxDisclaimer.TabStop = False
        Me.TextBoxDisclaimer.Text = resources.GetString("TextBoxDisclaimer.Text")
        '
        'TextBoxRegkey
        '
        Me.TextBoxRegkey.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxRegkey.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBoxRegkey.Enabled = False
        Me.TextBoxRegkey.Location = New System.Drawing.Point(44, 301)
        Me.TextBoxRegkey.Name = "TextBoxRegkey"
        Me.TextBoxRegkey.Size = New System.Drawing.Size(658, 13)
        Me.TextBoxRegkey.TabIndex = 12
        Me.TextBoxRegkey.TabStop = False
        Me.TextBoxRegkey.Visible = False
        '
        'TextBoxRegVal
        '
        Me.TextBoxRegVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxRegVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBoxRegVal.Enabled = False
        Me.TextBoxRegVal.Location = New System.Drawing.Point(44, 329)
        Me.TextBoxRegVal.Name = "TextBoxRegVal"
        Me.TextBoxRegVal.Size = New System.Drawing.Size(658, 13)
        Me.TextBoxRegVal.TabIndex = 13
        Me.TextBoxRegVal.TabStop = False
        Me.TextBoxRegVal.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.ButtonAccept)
        Me.Panel1.Controls.Add(Me.ButtonDecline)
        Me.Panel1.Location = New System.Drawing.Point(0, 346)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(742, 36)
        Me.Panel1.TabIndex = 9
        '
        'ButtonAccept
        '
        Me.ButtonAccept.BackColor = System.Drawing.Color.Transparent
        Me.ButtonAccept.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonAccept.Location = New System.Drawing.Point(534, 6)
        Me.ButtonAccept.Name = "ButtonAccept"
        Me.ButtonAccept.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAccept.TabIndex = 0
        Me.ButtonAccept.Text = "Accept"
        Me.ButtonAccept.UseVisualStyleBackColor = False
        '
        'ButtonDecline
        '
        Me.ButtonDecline.BackColor = System.Drawing.Color.Transparent
        Me.ButtonDecline.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.ButtonDecline.FlatAppearance.BorderSize = 5
        Me.ButtonDecline.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonDecline.Location = New System.Drawing.Point(627, 6)
        Me.ButtonDecline.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonDecline.Name = "ButtonDecline"
        Me.ButtonDecline.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDecline.TabIndex = 1
        Me.ButtonDecline.Text = "Decline"
        Me.ButtonDecline.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(250, 70)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'DisclaimerClass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(736, 381)
        Me.Controls.Add(Me.TextBoxRegVal)
        Me.Controls.Add(Me.TextBoxRegkey)
        Me.Controls.Add(Me.TextBoxDisclaimer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "DisclaimerClass"
        Me.ShowIcon = False
        Me.Text = "Disclaimer"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonAccept As Button
    Friend WithEvents ButtonDecline As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxDisclaimer As TextBox
    Friend WithEvents TextBoxRegkey As TextBox
    Friend WithEvents TextBoxRegVal As TextBox
End Class
