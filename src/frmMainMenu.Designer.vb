<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainMenu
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainMenu))
        Me.btnQuestionManager = New System.Windows.Forms.Button()
        Me.btnQuizManager = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUsingQuatelix = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLicense = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnReport = New System.Windows.Forms.Button()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.lblInstitution = New System.Windows.Forms.Label()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnMakePassword = New System.Windows.Forms.Button()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbs13 = New System.Windows.Forms.PictureBox()
        Me.pbs11 = New System.Windows.Forms.PictureBox()
        Me.pbs9 = New System.Windows.Forms.PictureBox()
        Me.pbs7 = New System.Windows.Forms.PictureBox()
        Me.pbs12 = New System.Windows.Forms.PictureBox()
        Me.pbs10 = New System.Windows.Forms.PictureBox()
        Me.pbs8 = New System.Windows.Forms.PictureBox()
        Me.pbs6 = New System.Windows.Forms.PictureBox()
        Me.pbs18 = New System.Windows.Forms.PictureBox()
        Me.pbs17 = New System.Windows.Forms.PictureBox()
        Me.pbs16 = New System.Windows.Forms.PictureBox()
        Me.pbs15 = New System.Windows.Forms.PictureBox()
        Me.pbs14 = New System.Windows.Forms.PictureBox()
        Me.pbs5 = New System.Windows.Forms.PictureBox()
        Me.pbs4 = New System.Windows.Forms.PictureBox()
        Me.pbs3 = New System.Windows.Forms.PictureBox()
        Me.pbs2 = New System.Windows.Forms.PictureBox()
        Me.pbs1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.pbs13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbs1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnQuestionManager
        '
        Me.btnQuestionManager.BackColor = System.Drawing.SystemColors.Control
        Me.btnQuestionManager.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnQuestionManager.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnQuestionManager.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuestionManager.Location = New System.Drawing.Point(13, 363)
        Me.btnQuestionManager.Name = "btnQuestionManager"
        Me.btnQuestionManager.Size = New System.Drawing.Size(196, 47)
        Me.btnQuestionManager.TabIndex = 2
        Me.btnQuestionManager.TabStop = False
        Me.btnQuestionManager.Text = "Question Manager"
        Me.btnQuestionManager.UseVisualStyleBackColor = False
        '
        'btnQuizManager
        '
        Me.btnQuizManager.BackColor = System.Drawing.SystemColors.Control
        Me.btnQuizManager.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnQuizManager.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnQuizManager.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuizManager.Location = New System.Drawing.Point(225, 363)
        Me.btnQuizManager.Name = "btnQuizManager"
        Me.btnQuizManager.Size = New System.Drawing.Size(196, 47)
        Me.btnQuizManager.TabIndex = 3
        Me.btnQuizManager.TabStop = False
        Me.btnQuizManager.Text = "Quiz" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnQuizManager.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(650, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUsingQuatelix, Me.ToolStripMenuItem1, Me.AboutToolStripMenuItem, Me.mnuLicense})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'mnuUsingQuatelix
        '
        Me.mnuUsingQuatelix.Name = "mnuUsingQuatelix"
        Me.mnuUsingQuatelix.Size = New System.Drawing.Size(175, 22)
        Me.mnuUsingQuatelix.Text = "Using QUATELIX"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(172, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.AboutToolStripMenuItem.Text = "About QUATELIX"
        '
        'mnuLicense
        '
        Me.mnuLicense.Name = "mnuLicense"
        Me.mnuLicense.Size = New System.Drawing.Size(175, 22)
        Me.mnuLicense.Text = "License Agreement"
        '
        'btnReport
        '
        Me.btnReport.BackColor = System.Drawing.SystemColors.Control
        Me.btnReport.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnReport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReport.Location = New System.Drawing.Point(437, 363)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(196, 47)
        Me.btnReport.TabIndex = 6
        Me.btnReport.TabStop = False
        Me.btnReport.Text = "Report"
        Me.btnReport.UseVisualStyleBackColor = False
        '
        'lblUser
        '
        Me.lblUser.BackColor = System.Drawing.Color.Yellow
        Me.lblUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.Location = New System.Drawing.Point(0, 318)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(650, 21)
        Me.lblUser.TabIndex = 8
        Me.lblUser.Text = "Label1"
        '
        'lblID
        '
        Me.lblID.BackColor = System.Drawing.Color.Yellow
        Me.lblID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID.Location = New System.Drawing.Point(0, 339)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(650, 21)
        Me.lblID.TabIndex = 11
        Me.lblID.Text = "Label1"
        '
        'lblInstitution
        '
        Me.lblInstitution.BackColor = System.Drawing.Color.Yellow
        Me.lblInstitution.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstitution.Location = New System.Drawing.Point(0, 289)
        Me.lblInstitution.Name = "lblInstitution"
        Me.lblInstitution.Size = New System.Drawing.Size(650, 29)
        Me.lblInstitution.TabIndex = 12
        Me.lblInstitution.Text = "Licensed to:"
        Me.lblInstitution.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEdit
        '
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEdit.Location = New System.Drawing.Point(602, 337)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(44, 20)
        Me.btnEdit.TabIndex = 13
        Me.btnEdit.TabStop = False
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnMakePassword
        '
        Me.btnMakePassword.Location = New System.Drawing.Point(362, 188)
        Me.btnMakePassword.Name = "btnMakePassword"
        Me.btnMakePassword.Size = New System.Drawing.Size(159, 23)
        Me.btnMakePassword.TabIndex = 15
        Me.btnMakePassword.Text = "Make Password"
        Me.btnMakePassword.UseVisualStyleBackColor = True
        '
        'lblBalance
        '
        Me.lblBalance.Location = New System.Drawing.Point(361, 162)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(160, 23)
        Me.lblBalance.TabIndex = 16
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 0
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.UseAnimation = False
        Me.ToolTip1.UseFading = False
        '
        'pbs13
        '
        Me.pbs13.BackColor = System.Drawing.Color.White
        Me.pbs13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs13.Location = New System.Drawing.Point(437, 236)
        Me.pbs13.Name = "pbs13"
        Me.pbs13.Size = New System.Drawing.Size(100, 50)
        Me.pbs13.TabIndex = 34
        Me.pbs13.TabStop = False
        '
        'pbs11
        '
        Me.pbs11.BackColor = System.Drawing.Color.White
        Me.pbs11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs11.Location = New System.Drawing.Point(329, 236)
        Me.pbs11.Name = "pbs11"
        Me.pbs11.Size = New System.Drawing.Size(100, 50)
        Me.pbs11.TabIndex = 33
        Me.pbs11.TabStop = False
        '
        'pbs9
        '
        Me.pbs9.BackColor = System.Drawing.Color.White
        Me.pbs9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs9.Location = New System.Drawing.Point(220, 236)
        Me.pbs9.Name = "pbs9"
        Me.pbs9.Size = New System.Drawing.Size(100, 50)
        Me.pbs9.TabIndex = 32
        Me.pbs9.TabStop = False
        '
        'pbs7
        '
        Me.pbs7.BackColor = System.Drawing.Color.White
        Me.pbs7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs7.Location = New System.Drawing.Point(111, 236)
        Me.pbs7.Name = "pbs7"
        Me.pbs7.Size = New System.Drawing.Size(100, 50)
        Me.pbs7.TabIndex = 31
        Me.pbs7.TabStop = False
        '
        'pbs12
        '
        Me.pbs12.BackColor = System.Drawing.Color.White
        Me.pbs12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs12.Location = New System.Drawing.Point(437, 184)
        Me.pbs12.Name = "pbs12"
        Me.pbs12.Size = New System.Drawing.Size(100, 50)
        Me.pbs12.TabIndex = 30
        Me.pbs12.TabStop = False
        '
        'pbs10
        '
        Me.pbs10.BackColor = System.Drawing.Color.White
        Me.pbs10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs10.Location = New System.Drawing.Point(329, 184)
        Me.pbs10.Name = "pbs10"
        Me.pbs10.Size = New System.Drawing.Size(100, 50)
        Me.pbs10.TabIndex = 29
        Me.pbs10.TabStop = False
        '
        'pbs8
        '
        Me.pbs8.BackColor = System.Drawing.Color.White
        Me.pbs8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs8.Location = New System.Drawing.Point(220, 184)
        Me.pbs8.Name = "pbs8"
        Me.pbs8.Size = New System.Drawing.Size(100, 50)
        Me.pbs8.TabIndex = 28
        Me.pbs8.TabStop = False
        '
        'pbs6
        '
        Me.pbs6.BackColor = System.Drawing.Color.White
        Me.pbs6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs6.Location = New System.Drawing.Point(111, 184)
        Me.pbs6.Name = "pbs6"
        Me.pbs6.Size = New System.Drawing.Size(100, 50)
        Me.pbs6.TabIndex = 27
        Me.pbs6.TabStop = False
        '
        'pbs18
        '
        Me.pbs18.BackColor = System.Drawing.Color.White
        Me.pbs18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs18.Location = New System.Drawing.Point(546, 236)
        Me.pbs18.Name = "pbs18"
        Me.pbs18.Size = New System.Drawing.Size(100, 50)
        Me.pbs18.TabIndex = 26
        Me.pbs18.TabStop = False
        '
        'pbs17
        '
        Me.pbs17.BackColor = System.Drawing.Color.White
        Me.pbs17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs17.Location = New System.Drawing.Point(546, 184)
        Me.pbs17.Name = "pbs17"
        Me.pbs17.Size = New System.Drawing.Size(100, 50)
        Me.pbs17.TabIndex = 25
        Me.pbs17.TabStop = False
        '
        'pbs16
        '
        Me.pbs16.BackColor = System.Drawing.Color.White
        Me.pbs16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs16.Location = New System.Drawing.Point(546, 132)
        Me.pbs16.Name = "pbs16"
        Me.pbs16.Size = New System.Drawing.Size(100, 50)
        Me.pbs16.TabIndex = 24
        Me.pbs16.TabStop = False
        '
        'pbs15
        '
        Me.pbs15.BackColor = System.Drawing.Color.White
        Me.pbs15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs15.Location = New System.Drawing.Point(546, 80)
        Me.pbs15.Name = "pbs15"
        Me.pbs15.Size = New System.Drawing.Size(100, 50)
        Me.pbs15.TabIndex = 23
        Me.pbs15.TabStop = False
        '
        'pbs14
        '
        Me.pbs14.BackColor = System.Drawing.Color.White
        Me.pbs14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs14.Location = New System.Drawing.Point(546, 28)
        Me.pbs14.Name = "pbs14"
        Me.pbs14.Size = New System.Drawing.Size(100, 50)
        Me.pbs14.TabIndex = 22
        Me.pbs14.TabStop = False
        '
        'pbs5
        '
        Me.pbs5.BackColor = System.Drawing.Color.White
        Me.pbs5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs5.Location = New System.Drawing.Point(3, 236)
        Me.pbs5.Name = "pbs5"
        Me.pbs5.Size = New System.Drawing.Size(100, 50)
        Me.pbs5.TabIndex = 21
        Me.pbs5.TabStop = False
        '
        'pbs4
        '
        Me.pbs4.BackColor = System.Drawing.Color.White
        Me.pbs4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs4.Location = New System.Drawing.Point(3, 184)
        Me.pbs4.Name = "pbs4"
        Me.pbs4.Size = New System.Drawing.Size(100, 50)
        Me.pbs4.TabIndex = 20
        Me.pbs4.TabStop = False
        '
        'pbs3
        '
        Me.pbs3.BackColor = System.Drawing.Color.White
        Me.pbs3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs3.Location = New System.Drawing.Point(3, 132)
        Me.pbs3.Name = "pbs3"
        Me.pbs3.Size = New System.Drawing.Size(100, 50)
        Me.pbs3.TabIndex = 19
        Me.pbs3.TabStop = False
        '
        'pbs2
        '
        Me.pbs2.BackColor = System.Drawing.Color.White
        Me.pbs2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs2.Location = New System.Drawing.Point(3, 80)
        Me.pbs2.Name = "pbs2"
        Me.pbs2.Size = New System.Drawing.Size(100, 50)
        Me.pbs2.TabIndex = 18
        Me.pbs2.TabStop = False
        '
        'pbs1
        '
        Me.pbs1.BackColor = System.Drawing.Color.White
        Me.pbs1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbs1.ErrorImage = Nothing
        Me.pbs1.Location = New System.Drawing.Point(3, 28)
        Me.pbs1.Name = "pbs1"
        Me.pbs1.Size = New System.Drawing.Size(100, 50)
        Me.pbs1.TabIndex = 17
        Me.pbs1.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(-5, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(660, 293)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'frmMainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(650, 417)
        Me.Controls.Add(Me.pbs13)
        Me.Controls.Add(Me.pbs11)
        Me.Controls.Add(Me.pbs9)
        Me.Controls.Add(Me.pbs7)
        Me.Controls.Add(Me.pbs12)
        Me.Controls.Add(Me.pbs10)
        Me.Controls.Add(Me.pbs8)
        Me.Controls.Add(Me.pbs6)
        Me.Controls.Add(Me.pbs18)
        Me.Controls.Add(Me.pbs17)
        Me.Controls.Add(Me.pbs16)
        Me.Controls.Add(Me.pbs15)
        Me.Controls.Add(Me.pbs14)
        Me.Controls.Add(Me.pbs5)
        Me.Controls.Add(Me.pbs4)
        Me.Controls.Add(Me.pbs3)
        Me.Controls.Add(Me.pbs2)
        Me.Controls.Add(Me.pbs1)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.lblInstitution)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.btnQuizManager)
        Me.Controls.Add(Me.btnQuestionManager)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.btnReport)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblBalance)
        Me.Controls.Add(Me.btnMakePassword)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMainMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.pbs13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbs1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnQuestionManager As System.Windows.Forms.Button
    Friend WithEvents btnQuizManager As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUsingQuatelix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnReport As System.Windows.Forms.Button
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents mnuLicense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents lblInstitution As System.Windows.Forms.Label
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnMakePassword As System.Windows.Forms.Button
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents pbs1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs2 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs3 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs4 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs5 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs14 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs15 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs16 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs17 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs18 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs6 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs8 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs10 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs12 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs7 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs9 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs11 As System.Windows.Forms.PictureBox
    Friend WithEvents pbs13 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
