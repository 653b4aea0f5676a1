Imports Microsoft.Win32
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ApplicationMainForm
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicationMainForm))
        Me.CmdRun = New System.Windows.Forms.Button()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.CmdBrowse = New System.Windows.Forms.Button()
        Me.TxtFolderSource = New System.Windows.Forms.TextBox()
        Me.TxtLog = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonAbout = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtMessage = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.cmdLogFile = New System.Windows.Forms.Button()
        Me.PicStatus = New System.Windows.Forms.PictureBox()
        Me.PBar = New System.Windows.Forms.ProgressBar()
        Me.TextBoxRegVal = New System.Windows.Forms.TextBox()
        Me.ChkSubFolder = New System.Windows.Forms.CheckBox()
        Me.DtaCorrespTable = New System.Windows.Forms.DataGridView()
        Me.swAction = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.swCusPropName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PropType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.swCusPropVal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CusPropTab = New System.Windows.Forms.TabControl()
        Me.GeneralTab = New System.Windows.Forms.TabPage()
        Me.ChkCopyAllCfgSpecCustProp = New System.Windows.Forms.CheckBox()
        Me.ChkDeleteAllCfgSpecCustProp = New System.Windows.Forms.CheckBox()
        Me.ChkDeleteAllCustProp = New System.Windows.Forms.CheckBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DtaCorrespTable2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPropType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckBoxPart = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAssy = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDraw = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBoxLib = New System.Windows.Forms.CheckBox()
        Me.txt_UserNote = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PicStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtaCorrespTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CusPropTab.SuspendLayout()
        Me.GeneralTab.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DtaCorrespTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdRun
        '
        Me.CmdRun.BackColor = System.Drawing.Color.Transparent
        Me.CmdRun.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdRun.Location = New System.Drawing.Point(534, 6)
        Me.CmdRun.Name = "CmdRun"
        Me.CmdRun.Size = New System.Drawing.Size(75, 23)
        Me.CmdRun.TabIndex = 0
        Me.CmdRun.Text = "Run"
        Me.CmdRun.UseVisualStyleBackColor = False
        '
        'CmdCancel
        '
        Me.CmdCancel.BackColor = System.Drawing.Color.Transparent
        Me.CmdCancel.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.CmdCancel.FlatAppearance.BorderSize = 5
        Me.CmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdCancel.Location = New System.Drawing.Point(627, 6)
        Me.CmdCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.CmdCancel.TabIndex = 1
        Me.CmdCancel.Text = "Cancel"
        Me.CmdCancel.UseVisualStyleBackColor = False
        '
        'CmdBrowse
        '
        Me.CmdBrowse.AutoEllipsis = True
        Me.CmdBrowse.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdBrowse.Location = New System.Drawing.Point(623, 280)
        Me.CmdBrowse.Name = "CmdBrowse"
        Me.CmdBrowse.Size = New System.Drawing.Size(75, 23)
        Me.CmdBrowse.TabIndex = 1
        Me.CmdBrowse.Text = "Browse..."
        Me.CmdBrowse.UseVisualStyleBackColor = False
        '
        'TxtFolderSource
        '
        Me.TxtFolderSource.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFolderSource.Location = New System.Drawing.Point(40, 281)
        Me.TxtFolderSource.Name = "TxtFolderSource"
        Me.TxtFolderSource.Size = New System.Drawing.Size(565, 21)
        Me.TxtFolderSource.TabIndex = 2
        '
        'TxtLog
        '
        Me.TxtLog.AcceptsReturn = True
        Me.TxtLog.BackColor = System.Drawing.Color.White
        Me.TxtLog.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtLog.Location = New System.Drawing.Point(32, 686)
        Me.TxtLog.Multiline = True
        Me.TxtLog.Name = "TxtLog"
        Me.TxtLog.ReadOnly = True
        Me.TxtLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtLog.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtLog.Size = New System.Drawing.Size(662, 37)
        Me.TxtLog.TabIndex = 6
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.ButtonAbout)
        Me.Panel1.Controls.Add(Me.CmdRun)
        Me.Panel1.Controls.Add(Me.CmdCancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 733)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(742, 36)
        Me.Panel1.TabIndex = 9
        '
        'ButtonAbout
        '
        Me.ButtonAbout.BackColor = System.Drawing.Color.Transparent
        Me.ButtonAbout.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonAbout.Location = New System.Drawing.Point(40, 6)
        Me.ButtonAbout.Name = "ButtonAbout"
        Me.ButtonAbout.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAbout.TabIndex = 2
        Me.ButtonAbout.Text = "About..."
        Me.ButtonAbout.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(36, 97)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 19)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Usage notes"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(36, 240)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 19)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Source folder"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(36, 260)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(283, 19)
        Me.TextBox2.TabIndex = 13
        Me.TextBox2.Text = "Browse to folder containing files to be processed"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(32, 582)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 19)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Status"
        '
        'TxtMessage
        '
        Me.TxtMessage.BackColor = System.Drawing.Color.White
        Me.TxtMessage.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TxtMessage.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMessage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtMessage.Location = New System.Drawing.Point(62, 605)
        Me.TxtMessage.Multiline = True
        Me.TxtMessage.Name = "TxtMessage"
        Me.TxtMessage.ReadOnly = True
        Me.TxtMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtMessage.Size = New System.Drawing.Size(632, 20)
        Me.TxtMessage.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(30, 641)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 19)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Log file"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(32, 661)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(427, 19)
        Me.TextBox4.TabIndex = 17
        Me.TextBox4.Text = "See log file for information on files processed"
        '
        'cmdLogFile
        '
        Me.cmdLogFile.AutoEllipsis = True
        Me.cmdLogFile.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdLogFile.Enabled = False
        Me.cmdLogFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdLogFile.Location = New System.Drawing.Point(619, 657)
        Me.cmdLogFile.Name = "cmdLogFile"
        Me.cmdLogFile.Size = New System.Drawing.Size(75, 23)
        Me.cmdLogFile.TabIndex = 18
        Me.cmdLogFile.Text = "Open log..."
        Me.cmdLogFile.UseVisualStyleBackColor = False
        '
        'PicStatus
        '
        Me.PicStatus.Location = New System.Drawing.Point(36, 605)
        Me.PicStatus.Name = "PicStatus"
        Me.PicStatus.Size = New System.Drawing.Size(20, 20)
        Me.PicStatus.TabIndex = 20
        Me.PicStatus.TabStop = False
        '
        'PBar
        '
        Me.PBar.Location = New System.Drawing.Point(36, 605)
        Me.PBar.Name = "PBar"
        Me.PBar.Size = New System.Drawing.Size(658, 23)
        Me.PBar.TabIndex = 21
        Me.PBar.Visible = False
        '
        'TextBoxRegVal
        '
        Me.TextBoxRegVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxRegVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBoxRegVal.Enabled = False
        Me.TextBoxRegVal.Location = New System.Drawing.Point(619, 515)
        Me.TextBoxRegVal.Name = "TextBoxRegVal"
        Me.TextBoxRegVal.Size = New System.Drawing.Size(65, 13)
        Me.TextBoxRegVal.TabIndex = 23
        Me.TextBoxRegVal.TabStop = False
        Me.TextBoxRegVal.Visible = False
        '
        'ChkSubFolder
        '
        Me.ChkSubFolder.AutoSize = True
        Me.ChkSubFolder.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkSubFolder.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSubFolder.Location = New System.Drawing.Point(562, 309)
        Me.ChkSubFolder.Name = "ChkSubFolder"
        Me.ChkSubFolder.Size = New System.Drawing.Size(136, 19)
        Me.ChkSubFolder.TabIndex = 24
        Me.ChkSubFolder.Text = "Include Sub Folders"
        Me.ChkSubFolder.UseVisualStyleBackColor = True
        '
        'DtaCorrespTable
        '
        Me.DtaCorrespTable.BackgroundColor = System.Drawing.Color.White
        Me.DtaCorrespTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DtaCorrespTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.swAction, Me.swCusPropName, Me.PropType, Me.swCusPropVal})
        Me.DtaCorrespTable.Location = New System.Drawing.Point(3, 6)
        Me.DtaCorrespTable.Name = "DtaCorrespTable"
        Me.DtaCorrespTable.Size = New System.Drawing.Size(641, 123)
        Me.DtaCorrespTable.TabIndex = 28
        '
        'swAction
        '
        Me.swAction.AutoComplete = False
        Me.swAction.HeaderText = "Action"
        Me.swAction.Items.AddRange(New Object() {"Create/Update", "Delete", "Rename"})
        Me.swAction.Name = "swAction"
        Me.swAction.Width = 75
        '
        'swCusPropName
        '
        Me.swCusPropName.HeaderText = "Property Name"
        Me.swCusPropName.MaxInputLength = 1000
        Me.swCusPropName.Name = "swCusPropName"
        Me.swCusPropName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.swCusPropName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.swCusPropName.Width = 145
        '
        'PropType
        '
        Me.PropType.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.PropType.HeaderText = "Type"
        Me.PropType.Items.AddRange(New Object() {"Text", "Date", "Number", "Yes or no"})
        Me.PropType.Name = "PropType"
        Me.PropType.Width = 75
        '
        'swCusPropVal
        '
        Me.swCusPropVal.HeaderText = "Value / Text Expression / New name"
        Me.swCusPropVal.Name = "swCusPropVal"
        Me.swCusPropVal.Width = 300
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(36, 356)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(168, 19)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Properties to change"
        '
        'CusPropTab
        '
        Me.CusPropTab.Controls.Add(Me.GeneralTab)
        Me.CusPropTab.Controls.Add(Me.TabPage1)
        Me.CusPropTab.Controls.Add(Me.TabPage2)
        Me.CusPropTab.Location = New System.Drawing.Point(36, 409)
        Me.CusPropTab.Name = "CusPropTab"
        Me.CusPropTab.SelectedIndex = 0
        Me.CusPropTab.Size = New System.Drawing.Size(658, 159)
        Me.CusPropTab.TabIndex = 30
        '
        'GeneralTab
        '
        Me.GeneralTab.Controls.Add(Me.ChkCopyAllCfgSpecCustProp)
        Me.GeneralTab.Controls.Add(Me.ChkDeleteAllCfgSpecCustProp)
        Me.GeneralTab.Controls.Add(Me.ChkDeleteAllCustProp)
        Me.GeneralTab.Location = New System.Drawing.Point(4, 22)
        Me.GeneralTab.Name = "GeneralTab"
        Me.GeneralTab.Padding = New System.Windows.Forms.Padding(3)
        Me.GeneralTab.Size = New System.Drawing.Size(650, 133)
        Me.GeneralTab.TabIndex = 2
        Me.GeneralTab.Text = "General"
        Me.GeneralTab.UseVisualStyleBackColor = True
        '
        'ChkCopyAllCfgSpecCustProp
        '
        Me.ChkCopyAllCfgSpecCustProp.AutoSize = True
        Me.ChkCopyAllCfgSpecCustProp.Location = New System.Drawing.Point(22, 65)
        Me.ChkCopyAllCfgSpecCustProp.Name = "ChkCopyAllCfgSpecCustProp"
        Me.ChkCopyAllCfgSpecCustProp.Size = New System.Drawing.Size(399, 30)
        Me.ChkCopyAllCfgSpecCustProp.TabIndex = 37
        Me.ChkCopyAllCfgSpecCustProp.Text = "Copy custom properties to ALL configuration specific properties" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(This will DELETE ALL existing configur" &
"ation specific properties before copying)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ChkCopyAllCfgSpecCustProp.UseVisualStyleBackColor = True
        '
        'ChkDeleteAllCfgSpecCustProp
        '
        Me.ChkDeleteAllCfgSpecCustProp.AutoSize = True
        Me.ChkDeleteAllCfgSpecCustProp.Location = New System.Drawing.Point(22, 42)
        Me.ChkDeleteAllCfgSpecCustProp.Name = "ChkDeleteAllCfgSpecCustProp"
        Me.ChkDeleteAllCfgSpecCustProp.Size = New System.Drawing.Size(222, 17)
        Me.ChkDeleteAllCfgSpecCustProp.TabIndex = 36
        Me.ChkDeleteAllCfgSpecCustProp.Text = "Delete all configuration specific properties"
        Me.ChkDeleteAllCfgSpecCustProp.UseVisualStyleBackColor = True
        '
        'ChkDeleteAllCustProp
        '
        Me.ChkDeleteAllCustProp.AutoSize = True
        Me.ChkDeleteAllCustProp.Location = New System.Drawing.Point(22, 19)
        Me.ChkDeleteAllCustProp.Name = "ChkDeleteAllCustProp"
        Me.ChkDeleteAllCustProp.Size = New System.Drawing.Size(156, 17)
        Me.ChkDeleteAllCustProp.TabIndex = 35
        Me.ChkDeleteAllCustProp.Text = "Delete all custom properties"
        Me.ChkDeleteAllCustProp.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DtaCorrespTable)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(650, 133)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Custom"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DtaCorrespTable2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(650, 133)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Configuration Specific"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DtaCorrespTable2
        '
        Me.DtaCorrespTable2.BackgroundColor = System.Drawing.Color.White
        Me.DtaCorrespTable2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DtaCorrespTable2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewComboBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.CSPropType, Me.DataGridViewTextBoxColumn2})
        Me.DtaCorrespTable2.Location = New System.Drawing.Point(3, 6)
        Me.DtaCorrespTable2.Name = "DtaCorrespTable2"
        Me.DtaCorrespTable2.Size = New System.Drawing.Size(641, 123)
        Me.DtaCorrespTable2.TabIndex = 29
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.AutoComplete = False
        Me.DataGridViewComboBoxColumn1.HeaderText = "Action"
        Me.DataGridViewComboBoxColumn1.Items.AddRange(New Object() {"Create/Update", "Delete", "Rename"})
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Width = 75
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Property Name"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 1000
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 145
        '
        'CSPropType
        '
        Me.CSPropType.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.CSPropType.HeaderText = "Type"
        Me.CSPropType.Items.AddRange(New Object() {"Text", "Date", "Number", "Yes or no"})
        Me.CSPropType.Name = "CSPropType"
        Me.CSPropType.Width = 75
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Value / Text Expression"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 300
        '
        'CheckBoxPart
        '
        Me.CheckBoxPart.AutoSize = True
        Me.CheckBoxPart.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBoxPart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxPart.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBoxPart.Location = New System.Drawing.Point(40, 308)
        Me.CheckBoxPart.Name = "CheckBoxPart"
        Me.CheckBoxPart.Size = New System.Drawing.Size(97, 34)
        Me.CheckBoxPart.TabIndex = 31
        Me.CheckBoxPart.Text = "Include parts" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(.sldprt)"
        Me.CheckBoxPart.UseVisualStyleBackColor = True
        '
        'CheckBoxAssy
        '
        Me.CheckBoxAssy.AutoSize = True
        Me.CheckBoxAssy.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBoxAssy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxAssy.Location = New System.Drawing.Point(157, 308)
        Me.CheckBoxAssy.Name = "CheckBoxAssy"
        Me.CheckBoxAssy.Size = New System.Drawing.Size(135, 34)
        Me.CheckBoxAssy.TabIndex = 32
        Me.CheckBoxAssy.Text = "Include assemblies" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(.sldasm)"
        Me.CheckBoxAssy.UseVisualStyleBackColor = True
        '
        'CheckBoxDraw
        '
        Me.CheckBoxDraw.AutoSize = True
        Me.CheckBoxDraw.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBoxDraw.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxDraw.Location = New System.Drawing.Point(298, 308)
        Me.CheckBoxDraw.Name = "CheckBoxDraw"
        Me.CheckBoxDraw.Size = New System.Drawing.Size(120, 34)
        Me.CheckBoxDraw.TabIndex = 33
        Me.CheckBoxDraw.Text = "Include drawings" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(.slddrw)"
        Me.CheckBoxDraw.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(36, 378)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(658, 19)
        Me.TextBox1.TabIndex = 34
        Me.TextBox1.Text = "Choose properties to modify.  Changes to configuration specific properties will be" &
" applied to ALL configurations."
        '
        'CheckBoxLib
        '
        Me.CheckBoxLib.AutoSize = True
        Me.CheckBoxLib.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBoxLib.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxLib.Location = New System.Drawing.Point(424, 308)
        Me.CheckBoxLib.Name = "CheckBoxLib"
        Me.CheckBoxLib.Size = New System.Drawing.Size(132, 34)
        Me.CheckBoxLib.TabIndex = 35
        Me.CheckBoxLib.Text = "Include Library files" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(.sldlfp)"
        Me.CheckBoxLib.UseVisualStyleBackColor = True
        '
        'txt_UserNote
        '
        Me.txt_UserNote.BackColor = System.Drawing.Color.White
        Me.txt_UserNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_UserNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.txt_UserNote.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_UserNote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_UserNote.Location = New System.Drawing.Point(40, 124)
        Me.txt_UserNote.Multiline = True
        Me.txt_UserNote.Name = "txt_UserNote"
        Me.txt_UserNote.ReadOnly = True
        Me.txt_UserNote.Size = New System.Drawing.Size(662, 113)
        Me.txt_UserNote.TabIndex = 37
        Me.txt_UserNote.TabStop = False
        Me.txt_UserNote.Text = resources.GetString("txt_UserNote.Text")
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
        Me.PictureBox1.TabIndex = 38
        Me.PictureBox1.TabStop = False
        '
        'ApplicationMainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(742, 769)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txt_UserNote)
        Me.Controls.Add(Me.CheckBoxLib)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.CheckBoxDraw)
        Me.Controls.Add(Me.CheckBoxAssy)
        Me.Controls.Add(Me.CheckBoxPart)
        Me.Controls.Add(Me.CusPropTab)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ChkSubFolder)
        Me.Controls.Add(Me.TextBoxRegVal)
        Me.Controls.Add(Me.PBar)
        Me.Controls.Add(Me.PicStatus)
        Me.Controls.Add(Me.cmdLogFile)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtMessage)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TxtLog)
        Me.Controls.Add(Me.TxtFolderSource)
        Me.Controls.Add(Me.CmdBrowse)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ApplicationMainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modify Custom Properties"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PicStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtaCorrespTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CusPropTab.ResumeLayout(False)
        Me.GeneralTab.ResumeLayout(False)
        Me.GeneralTab.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DtaCorrespTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CmdRun As Button
    Friend WithEvents CmdCancel As Button
    Friend WithEvents CmdBrowse As Button
    Friend WithEvents TxtFolderSource As TextBox
    Friend WithEvents TxtLog As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtMessage As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents cmdLogFile As Button
    Friend WithEvents PicStatus As PictureBox
    Friend WithEvents PBar As ProgressBar
    Friend WithEvents ButtonAbout As Button
    Friend WithEvents TextBoxRegVal As TextBox
    Friend WithEvents ChkSubFolder As CheckBox
    Friend WithEvents DtaCorrespTable As DataGridView
    Friend WithEvents Label6 As Label
    Friend WithEvents CusPropTab As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents CheckBoxPart As CheckBox
    Friend WithEvents CheckBoxAssy As CheckBox
    Friend WithEvents CheckBoxDraw As CheckBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents DtaCorrespTable2 As DataGridView
    Friend WithEvents GeneralTab As TabPage
    Friend WithEvents ChkDeleteAllCustProp As CheckBox
    Friend WithEvents ChkDeleteAllCfgSpecCustProp As CheckBox
    Friend WithEvents CheckBoxLib As CheckBox
    Friend WithEvents swAction As DataGridViewComboBoxColumn
    Friend WithEvents swCusPropName As DataGridViewTextBoxColumn
    Friend WithEvents PropType As DataGridViewComboBoxColumn
    Friend WithEvents swCusPropVal As DataGridViewTextBoxColumn
    Friend WithEvents txt_UserNote As TextBox
    Friend WithEvents DataGridViewComboBoxColumn1 As DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents CSPropType As DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ChkCopyAllCfgSpecCustProp As CheckBox
End Class
