<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tbDB = New System.Windows.Forms.TextBox()
        Me.ofd1 = New System.Windows.Forms.OpenFileDialog()
        Me.gb1 = New System.Windows.Forms.GroupBox()
        Me.bFix = New System.Windows.Forms.Button()
        Me.bBrowse = New System.Windows.Forms.Button()
        Me.bSubjects = New System.Windows.Forms.Button()
        Me.niDA = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.EP1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.msMenu = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItemAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gb1.SuspendLayout()
        CType(Me.EP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.msMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbDB
        '
        Me.tbDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDB.Location = New System.Drawing.Point(9, 19)
        Me.tbDB.Name = "tbDB"
        Me.tbDB.Size = New System.Drawing.Size(450, 20)
        Me.tbDB.TabIndex = 1
        '
        'ofd1
        '
        Me.ofd1.FileName = "Select SA-SAMS Database"
        '
        'gb1
        '
        Me.gb1.Controls.Add(Me.Label1)
        Me.gb1.Controls.Add(Me.bFix)
        Me.gb1.Controls.Add(Me.bBrowse)
        Me.gb1.Controls.Add(Me.tbDB)
        Me.gb1.Location = New System.Drawing.Point(7, 36)
        Me.gb1.Name = "gb1"
        Me.gb1.Size = New System.Drawing.Size(585, 101)
        Me.gb1.TabIndex = 20
        Me.gb1.TabStop = False
        Me.gb1.Text = "Browse for the SA-SAMS Database to work with"
        '
        'bFix
        '
        Me.bFix.Location = New System.Drawing.Point(136, 64)
        Me.bFix.Name = "bFix"
        Me.bFix.Size = New System.Drawing.Size(98, 22)
        Me.bFix.TabIndex = 24
        Me.bFix.Text = "Insert Comment"
        Me.bFix.UseVisualStyleBackColor = True
        '
        'bBrowse
        '
        Me.bBrowse.Location = New System.Drawing.Point(482, 14)
        Me.bBrowse.Margin = New System.Windows.Forms.Padding(2)
        Me.bBrowse.Name = "bBrowse"
        Me.bBrowse.Size = New System.Drawing.Size(98, 29)
        Me.bBrowse.TabIndex = 22
        Me.bBrowse.Text = "Browse"
        Me.bBrowse.UseVisualStyleBackColor = True
        '
        'bSubjects
        '
        Me.bSubjects.Enabled = False
        Me.bSubjects.ForeColor = System.Drawing.Color.Fuchsia
        Me.bSubjects.Location = New System.Drawing.Point(471, 2)
        Me.bSubjects.Margin = New System.Windows.Forms.Padding(2)
        Me.bSubjects.Name = "bSubjects"
        Me.bSubjects.Size = New System.Drawing.Size(116, 22)
        Me.bSubjects.TabIndex = 23
        Me.bSubjects.Text = "Transfer Subjects"
        Me.bSubjects.UseVisualStyleBackColor = True
        Me.bSubjects.Visible = False
        '
        'niDA
        '
        Me.niDA.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.niDA.BalloonTipText = "EMIS Application used to Insert CAPS tasks and Transfer subjects in certain grad" & _
            "es"
        Me.niDA.BalloonTipTitle = "SA-SAMS Caps task inserter and Learner Subject Transfer"
        Me.niDA.Icon = CType(resources.GetObject("niDA.Icon"), System.Drawing.Icon)
        Me.niDA.Text = "Caps Tasks & Subject Transfer"
        Me.niDA.Visible = True
        '
        'EP1
        '
        Me.EP1.ContainerControl = Me
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\Users\devuser\Documents\Visual Studio 2005\Projects\CapsSubjects\Info\CapsHelp.chm"
        '
        'msMenu
        '
        Me.msMenu.BackColor = System.Drawing.Color.White
        Me.msMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.HelpToolStripMenuItem})
        Me.msMenu.Location = New System.Drawing.Point(0, 0)
        Me.msMenu.Name = "msMenu"
        Me.msMenu.Size = New System.Drawing.Size(606, 24)
        Me.msMenu.TabIndex = 21
        Me.msMenu.Text = "Menu"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.BackColor = System.Drawing.Color.White
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectDatabaseToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.ToolStripMenuItem1.Text = "&File"
        '
        'SelectDatabaseToolStripMenuItem
        '
        Me.SelectDatabaseToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.SelectDatabaseToolStripMenuItem.Image = Global.Pilot_Reasons.My.Resources.Res.InvoiceSearch
        Me.SelectDatabaseToolStripMenuItem.Name = "SelectDatabaseToolStripMenuItem"
        Me.SelectDatabaseToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+B"
        Me.SelectDatabaseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.SelectDatabaseToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.SelectDatabaseToolStripMenuItem.Text = "Select Data&base"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.ExitToolStripMenuItem.Image = Global.Pilot_Reasons.My.Resources.Res.SignOut
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+X"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItemAbout})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShowShortcutKeys = False
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'HelpToolStripMenuItemAbout
        '
        Me.HelpToolStripMenuItemAbout.BackColor = System.Drawing.Color.White
        Me.HelpToolStripMenuItemAbout.Image = Global.Pilot_Reasons.My.Resources.Res.Notes
        Me.HelpToolStripMenuItemAbout.Name = "HelpToolStripMenuItemAbout"
        Me.HelpToolStripMenuItemAbout.Size = New System.Drawing.Size(107, 22)
        Me.HelpToolStripMenuItemAbout.Text = "&About"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "This program is only for pilot schools taking 2 Home languages"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(606, 161)
        Me.Controls.Add(Me.bSubjects)
        Me.Controls.Add(Me.gb1)
        Me.Controls.Add(Me.msMenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.msMenu
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(612, 500)
        Me.Name = "frmMain"
        Me.Opacity = 0.95
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "SA-SAMS Pilot schools Reason Inserter"
        Me.gb1.ResumeLayout(False)
        Me.gb1.PerformLayout()
        CType(Me.EP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.msMenu.ResumeLayout(False)
        Me.msMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbDB As System.Windows.Forms.TextBox
    Friend WithEvents ofd1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents gb1 As System.Windows.Forms.GroupBox
    Friend WithEvents niDA As System.Windows.Forms.NotifyIcon
    Friend WithEvents msMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EP1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents HelpToolStripMenuItemAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents bSubjects As System.Windows.Forms.Button
    Friend WithEvents bBrowse As System.Windows.Forms.Button
    Friend WithEvents bFix As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
