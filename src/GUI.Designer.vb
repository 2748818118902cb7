<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GUI
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GUI))
        Me.styOpacitySrt = New System.Windows.Forms.Timer(Me.components)
        Me.lblGame = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblSpeicher = New System.Windows.Forms.Label()
        Me.txtZiel = New System.Windows.Forms.TextBox()
        Me.Cancel = New System.Windows.Forms.Timer(Me.components)
        Me.Stoppuhr = New System.Windows.Forms.Timer(Me.components)
        Me.FreierSpei = New System.Windows.Forms.Timer(Me.components)
        Me.Ordner = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblTarget = New System.Windows.Forms.Label()
        Me.chkDesktop = New System.Windows.Forms.CheckBox()
        Me.lblText = New System.Windows.Forms.Label()
        Me.lblWelcome = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Wizard = New System.ComponentModel.BackgroundWorker()
        Me.Disc = New System.Windows.Forms.Timer(Me.components)
        Me.Status = New System.Windows.Forms.Timer(Me.components)
        Me.chkNGLIDE = New System.Windows.Forms.CheckBox()
        Me.chkPatch = New System.Windows.Forms.CheckBox()
        Me.Audio1 = New System.Windows.Forms.Timer(Me.components)
        Me.imgOrdner = New System.Windows.Forms.PictureBox()
        Me.imgDisc = New System.Windows.Forms.PictureBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pbExit = New System.Windows.Forms.PictureBox()
        Me.cbxLanguage = New System.Windows.Forms.ComboBox()
        CType(Me.imgOrdner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgDisc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbExit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'styOpacitySrt
        '
        Me.styOpacitySrt.Interval = 1
        '
        'lblGame
        '
        Me.lblGame.AutoSize = True
        Me.lblGame.BackColor = System.Drawing.Color.Transparent
        Me.lblGame.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGame.ForeColor = System.Drawing.Color.White
        Me.lblGame.Location = New System.Drawing.Point(40, 13)
        Me.lblGame.Name = "lblGame"
        Me.lblGame.Size = New System.Drawing.Size(59, 17)
        Me.lblGame.TabIndex = 0
        Me.lblGame.Text = "lblGame"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Location = New System.Drawing.Point(9, 371)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(171, 17)
        Me.lblStatus.TabIndex = 2
        Me.lblStatus.Text = "(C) 2019 by OLDGAMES-SETUP.EXAMPLE"
        '
        'lblSpeicher
        '
        Me.lblSpeicher.BackColor = System.Drawing.Color.Gray
        Me.lblSpeicher.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpeicher.ForeColor = System.Drawing.Color.White
        Me.lblSpeicher.Location = New System.Drawing.Point(536, 281)
        Me.lblSpeicher.Name = "lblSpeicher"
        Me.lblSpeicher.Size = New System.Drawing.Size(204, 20)
        Me.lblSpeicher.TabIndex = 44
        Me.lblSpeicher.Text = "Please wait ..."
        Me.lblSpeicher.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtZiel
        '
        Me.txtZiel.BackColor = System.Drawing.Color.Gray
        Me.txtZiel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZiel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZiel.ForeColor = System.Drawing.Color.White
        Me.txtZiel.Location = New System.Drawing.Point(203, 277)
        Me.txtZiel.Name = "txtZiel"
        Me.txtZiel.Size = New System.Drawing.Size(539, 29)
        Me.txtZiel.TabIndex = 41
        Me.txtZiel.Text = "C:\Games\Blade Runner"
        '
        'Stoppuhr
        '
        Me.Stoppuhr.Interval = 20
        '
        'lblTarget
        '
        Me.lblTarget.AutoSize = True
        Me.lblTarget.BackColor = System.Drawing.Color.Transparent
        Me.lblTarget.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTarget.ForeColor = System.Drawing.Color.White
        Me.lblTarget.Location = New System.Drawing.Point(225, 253)
        Me.lblTarget.Name = "lblTarget"
        Me.lblTarget.Size = New System.Drawing.Size(88, 20)
        Me.lblTarget.TabIndex = 46
        Me.lblTarget.Text = "Install path"
        '
        'chkDesktop
        '
        Me.chkDesktop.AutoSize = True
        Me.chkDesktop.BackColor = System.Drawing.Color.Transparent
        Me.chkDesktop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesktop.ForeColor = System.Drawing.Color.White
        Me.chkDesktop.Location = New System.Drawing.Point(582, 253)
        Me.chkDesktop.Name = "chkDesktop"
        Me.chkDesktop.Size = New System.Drawing.Size(164, 19)
        Me.chkDesktop.TabIndex = 51
        Me.chkDesktop.Text = "Create a desktop shortcut"
        Me.chkDesktop.UseVisualStyleBackColor = False
        '
        'lblText
        '
        Me.lblText.AutoEllipsis = True
        Me.lblText.BackColor = System.Drawing.Color.Transparent
        Me.lblText.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText.ForeColor = System.Drawing.Color.Gainsboro
        Me.lblText.Location = New System.Drawing.Point(199, 93)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(575, 72)
        Me.lblText.TabIndex = 49
        Me.lblText.Text = "wlcm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblWelcome
        '
        Me.lblWelcome.AutoSize = True
        Me.lblWelcome.BackColor = System.Drawing.Color.Transparent
        Me.lblWelcome.Font = New System.Drawing.Font("Segoe UI Semibold", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWelcome.ForeColor = System.Drawing.Color.White
        Me.lblWelcome.Location = New System.Drawing.Point(197, 53)
        Me.lblWelcome.Name = "lblWelcome"
        Me.lblWelcome.Size = New System.Drawing.Size(101, 30)
        Me.lblWelcome.TabIndex = 47
        Me.lblWelcome.Text = "Welcome"
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.Gainsboro
        Me.lblInfo.Location = New System.Drawing.Point(200, 165)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(574, 52)
        Me.lblInfo.TabIndex = 50
        Me.lblInfo.Tag = ""
        Me.lblInfo.Text = "Please select the appropriate language of your game (important) " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and a destination folder."
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.Black
        Me.ProgressBar1.Location = New System.Drawing.Point(191, 366)
        Me.ProgressBar1.MarqueeAnimationSpeed = 200
        Me.ProgressBar1.Maximum = 0
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(597, 25)
        Me.ProgressBar1.Step = 50
        Me.ProgressBar1.TabIndex = 52
        Me.ProgressBar1.Visible = False
        '
        'Wizard
        '
        Me.Wizard.WorkerReportsProgress = True
        Me.Wizard.WorkerSupportsCancellation = True
        '
        'Disc
        '
        Me.Disc.Enabled = True
        '
        'Status
        '
        Me.Status.Interval = 10
        '
        'chkNGLIDE
        '
        Me.chkNGLIDE.AutoSize = True
        Me.chkNGLIDE.BackColor = System.Drawing.Color.Transparent
        Me.chkNGLIDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNGLIDE.ForeColor = System.Drawing.Color.White
        Me.chkNGLIDE.Location = New System.Drawing.Point(290, 251)
        Me.chkNGLIDE.Name = "chkNGLIDE"
        Me.chkNGLIDE.Size = New System.Drawing.Size(153, 19)
        Me.chkNGLIDE.TabIndex = 53
        Me.chkNGLIDE.Text = "Setup dgVoodoo (D3D)"
        Me.chkNGLIDE.UseVisualStyleBackColor = False
        Me.chkNGLIDE.Visible = False
        '
        'chkPatch
        '
        Me.chkPatch.AutoSize = True
        Me.chkPatch.BackColor = System.Drawing.Color.Transparent
        Me.chkPatch.Checked = True
        Me.chkPatch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPatch.Enabled = False
        Me.chkPatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPatch.ForeColor = System.Drawing.Color.White
        Me.chkPatch.Location = New System.Drawing.Point(449, 253)
        Me.chkPatch.Name = "chkPatch"
        Me.chkPatch.Size = New System.Drawing.Size(127, 19)
        Me.chkPatch.TabIndex = 55
        Me.chkPatch.Text = "Apply patched files"
        Me.chkPatch.UseVisualStyleBackColor = False
        '
        'Audio1
        '
        Me.Audio1.Enabled = True
        '
        'imgOrdner
        '
        Me.imgOrdner.BackColor = System.Drawing.Color.Transparent
        Me.imgOrdner.BackgroundImage = My.Resources.Resources.ordner
        Me.imgOrdner.Location = New System.Drawing.Point(201, 251)
        Me.imgOrdner.Name = "imgOrdner"
        Me.imgOrdner.Size = New System.Drawing.Size(24, 24)
        Me.imgOrdner.TabIndex = 45
        Me.imgOrdner.TabStop = False
        '
        'imgDisc
        '
        Me.imgDisc.BackColor = System.Drawing.Color.Transparent
        Me.imgDisc.BackgroundImage = My.Resources.Resources.design_disc_waiting
        Me.imgDisc.Location = New System.Drawing.Point(753, 273)
        Me.imgDisc.Name = "imgDisc"
        Me.imgDisc.Size = New System.Drawing.Size(32, 32)
        Me.imgDisc.TabIndex = 43
        Me.imgDisc.TabStop = False
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.Color.White
        Me.btnBrowse.BackgroundImage = CType(resources.GetObject("btnBrowse.BackgroundImage"), System.Drawing.Image)
        Me.btnBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.Color.White
        Me.btnBrowse.Location = New System.Drawing.Point(203, 311)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(99, 36)
        Me.btnBrowse.TabIndex = 15
        Me.btnBrowse.Text = "&Browse"
        Me.btnBrowse.UseVisualStyleBackColor = False
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.Color.White
        Me.btnStart.BackgroundImage = CType(resources.GetObject("btnStart.BackgroundImage"), System.Drawing.Image)
        Me.btnStart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnStart.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.ForeColor = System.Drawing.Color.White
        Me.btnStart.Location = New System.Drawing.Point(584, 311)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(99, 36)
        Me.btnStart.TabIndex = 14
        Me.btnStart.Text = "&Start"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.BackgroundImage = CType(resources.GetObject("btnCancel.BackgroundImage"), System.Drawing.Image)
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(689, 311)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(99, 36)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'pbExit
        '
        Me.pbExit.BackColor = System.Drawing.Color.Transparent
        Me.pbExit.BackgroundImage = My.Resources.Resources._exit
        Me.pbExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pbExit.Location = New System.Drawing.Point(753, 0)
        Me.pbExit.Name = "pbExit"
        Me.pbExit.Size = New System.Drawing.Size(46, 43)
        Me.pbExit.TabIndex = 1
        Me.pbExit.TabStop = False
        '
        'cbxLanguage
        '
        Me.cbxLanguage.BackColor = System.Drawing.Color.Gray
        Me.cbxLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLanguage.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbxLanguage.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxLanguage.ForeColor = System.Drawing.Color.Black
        Me.cbxLanguage.FormattingEnabled = True
        Me.cbxLanguage.Items.AddRange(New Object() {"German", "English", "French", "Spanish", "Italian"})
        Me.cbxLanguage.Location = New System.Drawing.Point(664, 198)
        Me.cbxLanguage.Name = "cbxLanguage"
        Me.cbxLanguage.Size = New System.Drawing.Size(121, 28)
        Me.cbxLanguage.TabIndex = 56
        '
        'GUI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.Hintergrund
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(800, 400)
        Me.Controls.Add(Me.cbxLanguage)
        Me.Controls.Add(Me.chkPatch)
        Me.Controls.Add(Me.chkNGLIDE)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.chkDesktop)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.lblWelcome)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblTarget)
        Me.Controls.Add(Me.imgOrdner)
        Me.Controls.Add(Me.lblSpeicher)
        Me.Controls.Add(Me.imgDisc)
        Me.Controls.Add(Me.txtZiel)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.pbExit)
        Me.Controls.Add(Me.lblGame)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "GUI"
        Me.Opacity = 0.95R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Blade_Runner_NGI"
        Me.TransparencyKey = System.Drawing.Color.Crimson
        CType(Me.imgOrdner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgDisc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbExit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents styOpacitySrt As System.Windows.Forms.Timer
    Friend WithEvents lblGame As System.Windows.Forms.Label
    Friend WithEvents pbExit As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents lblSpeicher As System.Windows.Forms.Label
    Friend WithEvents imgDisc As System.Windows.Forms.PictureBox
    Friend WithEvents txtZiel As System.Windows.Forms.TextBox
    Friend WithEvents Cancel As System.Windows.Forms.Timer
    Friend WithEvents Stoppuhr As System.Windows.Forms.Timer
    Friend WithEvents FreierSpei As System.Windows.Forms.Timer
    Friend WithEvents imgOrdner As System.Windows.Forms.PictureBox
    Friend WithEvents Ordner As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblTarget As System.Windows.Forms.Label
    Friend WithEvents chkDesktop As System.Windows.Forms.CheckBox
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents lblWelcome As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Wizard As System.ComponentModel.BackgroundWorker
    Friend WithEvents Disc As System.Windows.Forms.Timer
    Friend WithEvents Status As System.Windows.Forms.Timer
    Friend WithEvents chkNGLIDE As System.Windows.Forms.CheckBox
    Friend WithEvents chkPatch As System.Windows.Forms.CheckBox
    Friend WithEvents Audio1 As System.Windows.Forms.Timer
    Friend WithEvents cbxLanguage As System.Windows.Forms.ComboBox

End Class
