<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainProgram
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainProgram))
        Me.SaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.lblTextHeading = New System.Windows.Forms.Label()
        Me.mnuBar = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEdit_SelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomize_Expand = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomize_Shrink = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_CheckForUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDecipher = New System.Windows.Forms.Button()
        Me.btnCipher = New System.Windows.Forms.Button()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.txtPass = New System.Windows.Forms.TextBox()
        Me.lblPassHeading = New System.Windows.Forms.Label()
        Me.mnuBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'SaveFile
        '
        Me.SaveFile.Filter = "Text files|*.txt"
        '
        'OpenFile
        '
        Me.OpenFile.Filter = "Text files|*.txt"
        '
        'lblTextHeading
        '
        Me.lblTextHeading.AutoSize = True
        Me.lblTextHeading.Location = New System.Drawing.Point(12, 36)
        Me.lblTextHeading.Name = "lblTextHeading"
        Me.lblTextHeading.Size = New System.Drawing.Size(53, 13)
        Me.lblTextHeading.TabIndex = 6
        Me.lblTextHeading.Text = "Message:"
        '
        'mnuBar
        '
        Me.mnuBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuCustomize, Me.mnuHelp})
        Me.mnuBar.Location = New System.Drawing.Point(0, 0)
        Me.mnuBar.Name = "mnuBar"
        Me.mnuBar.Size = New System.Drawing.Size(362, 24)
        Me.mnuBar.TabIndex = 5
        Me.mnuBar.Text = "MenuStrip"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_New, Me.mnuFile_Open, Me.toolStripSeparator, Me.mnuFile_Save, Me.toolStripSeparator1, Me.mnuFile_Exit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFile_New
        '
        Me.mnuFile_New.Image = CType(resources.GetObject("mnuFile_New.Image"), System.Drawing.Image)
        Me.mnuFile_New.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuFile_New.Name = "mnuFile_New"
        Me.mnuFile_New.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFile_New.Size = New System.Drawing.Size(151, 22)
        Me.mnuFile_New.Text = "&New"
        '
        'mnuFile_Open
        '
        Me.mnuFile_Open.Image = CType(resources.GetObject("mnuFile_Open.Image"), System.Drawing.Image)
        Me.mnuFile_Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuFile_Open.Name = "mnuFile_Open"
        Me.mnuFile_Open.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFile_Open.Size = New System.Drawing.Size(151, 22)
        Me.mnuFile_Open.Text = "&Open"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(148, 6)
        '
        'mnuFile_Save
        '
        Me.mnuFile_Save.Image = CType(resources.GetObject("mnuFile_Save.Image"), System.Drawing.Image)
        Me.mnuFile_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuFile_Save.Name = "mnuFile_Save"
        Me.mnuFile_Save.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFile_Save.Size = New System.Drawing.Size(151, 22)
        Me.mnuFile_Save.Text = "&Save"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(148, 6)
        '
        'mnuFile_Exit
        '
        Me.mnuFile_Exit.Name = "mnuFile_Exit"
        Me.mnuFile_Exit.Size = New System.Drawing.Size(151, 22)
        Me.mnuFile_Exit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEdit_Cut, Me.mnuEdit_Copy, Me.mnuEdit_Paste, Me.toolStripSeparator4, Me.mnuEdit_SelectAll})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(37, 20)
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuEdit_Cut
        '
        Me.mnuEdit_Cut.Image = CType(resources.GetObject("mnuEdit_Cut.Image"), System.Drawing.Image)
        Me.mnuEdit_Cut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuEdit_Cut.Name = "mnuEdit_Cut"
        Me.mnuEdit_Cut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEdit_Cut.Size = New System.Drawing.Size(150, 22)
        Me.mnuEdit_Cut.Text = "Cu&t"
        '
        'mnuEdit_Copy
        '
        Me.mnuEdit_Copy.Image = CType(resources.GetObject("mnuEdit_Copy.Image"), System.Drawing.Image)
        Me.mnuEdit_Copy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuEdit_Copy.Name = "mnuEdit_Copy"
        Me.mnuEdit_Copy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEdit_Copy.Size = New System.Drawing.Size(150, 22)
        Me.mnuEdit_Copy.Text = "&Copy"
        '
        'mnuEdit_Paste
        '
        Me.mnuEdit_Paste.Image = CType(resources.GetObject("mnuEdit_Paste.Image"), System.Drawing.Image)
        Me.mnuEdit_Paste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuEdit_Paste.Name = "mnuEdit_Paste"
        Me.mnuEdit_Paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEdit_Paste.Size = New System.Drawing.Size(150, 22)
        Me.mnuEdit_Paste.Text = "&Paste"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(147, 6)
        '
        'mnuEdit_SelectAll
        '
        Me.mnuEdit_SelectAll.Name = "mnuEdit_SelectAll"
        Me.mnuEdit_SelectAll.Size = New System.Drawing.Size(150, 22)
        Me.mnuEdit_SelectAll.Text = "Select &All"
        '
        'mnuCustomize
        '
        Me.mnuCustomize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCustomize_Expand, Me.mnuCustomize_Shrink})
        Me.mnuCustomize.Name = "mnuCustomize"
        Me.mnuCustomize.Size = New System.Drawing.Size(68, 20)
        Me.mnuCustomize.Text = "&Customize"
        '
        'mnuCustomize_Expand
        '
        Me.mnuCustomize_Expand.Name = "mnuCustomize_Expand"
        Me.mnuCustomize_Expand.Size = New System.Drawing.Size(167, 22)
        Me.mnuCustomize_Expand.Text = "Expand Text Box"
        '
        'mnuCustomize_Shrink
        '
        Me.mnuCustomize_Shrink.Name = "mnuCustomize_Shrink"
        Me.mnuCustomize_Shrink.Size = New System.Drawing.Size(167, 22)
        Me.mnuCustomize_Shrink.Text = "Shrink Text Box"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp_About, Me.mnuHelp_CheckForUpdates})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelp_About
        '
        Me.mnuHelp_About.Name = "mnuHelp_About"
        Me.mnuHelp_About.Size = New System.Drawing.Size(176, 22)
        Me.mnuHelp_About.Text = "&About..."
        '
        'mnuHelp_CheckForUpdates
        '
        Me.mnuHelp_CheckForUpdates.Name = "mnuHelp_CheckForUpdates"
        Me.mnuHelp_CheckForUpdates.Size = New System.Drawing.Size(176, 22)
        Me.mnuHelp_CheckForUpdates.Text = "Check For &Updates"
        '
        'btnDecipher
        '
        Me.btnDecipher.Location = New System.Drawing.Point(273, 98)
        Me.btnDecipher.Name = "btnDecipher"
        Me.btnDecipher.Size = New System.Drawing.Size(75, 23)
        Me.btnDecipher.TabIndex = 4
        Me.btnDecipher.Text = "Decipher"
        Me.btnDecipher.UseVisualStyleBackColor = True
        '
        'btnCipher
        '
        Me.btnCipher.Location = New System.Drawing.Point(192, 98)
        Me.btnCipher.Name = "btnCipher"
        Me.btnCipher.Size = New System.Drawing.Size(75, 23)
        Me.btnCipher.TabIndex = 3
        Me.btnCipher.Text = "Cipher"
        Me.btnCipher.UseVisualStyleBackColor = True
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(12, 52)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(336, 20)
        Me.txtMessage.TabIndex = 0
        '
        'txtPass
        '
        Me.txtPass.Location = New System.Drawing.Point(12, 98)
        Me.txtPass.MaxLength = 8
        Me.txtPass.Name = "txtPass"
        Me.txtPass.Size = New System.Drawing.Size(80, 20)
        Me.txtPass.TabIndex = 2
        Me.txtPass.UseSystemPasswordChar = True
        '
        'lblPassHeading
        '
        Me.lblPassHeading.AutoSize = True
        Me.lblPassHeading.Location = New System.Drawing.Point(12, 82)
        Me.lblPassHeading.Name = "lblPassHeading"
        Me.lblPassHeading.Size = New System.Drawing.Size(61, 13)
        Me.lblPassHeading.TabIndex = 7
        Me.lblPassHeading.Text = "Pass Code:"
        '
        'MainProgram
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(362, 133)
        Me.Controls.Add(Me.lblPassHeading)
        Me.Controls.Add(Me.txtPass)
        Me.Controls.Add(Me.lblTextHeading)
        Me.Controls.Add(Me.btnDecipher)
        Me.Controls.Add(Me.btnCipher)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.mnuBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuBar
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(368, 312)
        Me.MinimumSize = New System.Drawing.Size(368, 165)
        Me.Name = "MainProgram"
        Me.Text = "Text Locker"
        Me.mnuBar.ResumeLayout(False)
        Me.mnuBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents SaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnCipher As System.Windows.Forms.Button
    Friend WithEvents btnDecipher As System.Windows.Forms.Button
    Friend WithEvents lblTextHeading As System.Windows.Forms.Label
    Friend WithEvents mnuBar As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFile_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFile_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit_Cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit_Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEdit_SelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_CheckForUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCustomize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCustomize_Expand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCustomize_Shrink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents lblPassHeading As System.Windows.Forms.Label

End Class
