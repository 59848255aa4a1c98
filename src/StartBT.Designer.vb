<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StartBT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StartBT))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuService = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJournal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpOnline = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDonate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBugReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLicense = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCheckUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ssBrain = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblWelcome = New System.Windows.Forms.Label()
        Me.lblPoints = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnJournal = New System.Windows.Forms.Button()
        Me.btnOptions = New System.Windows.Forms.Button()
        Me.btnEditor = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.lblAdvice = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ssBrain.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuService, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(527, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.ToolStripMenuItem3, Me.mnuExit})
        Me.mnuFile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(101, 20)
        Me.mnuFile.Text = "&Тестирование"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Image = My.Resources.Resources.play
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuFileOpen.Size = New System.Drawing.Size(185, 22)
        Me.mnuFileOpen.Text = "&Выбор теста..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(182, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Image = My.Resources.Resources.aexit
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuExit.Size = New System.Drawing.Size(185, 22)
        Me.mnuExit.Text = "В&ыход"
        '
        'mnuService
        '
        Me.mnuService.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditor, Me.mnuJournal, Me.ToolStripMenuItem2, Me.mnuOptions})
        Me.mnuService.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.mnuService.Name = "mnuService"
        Me.mnuService.Size = New System.Drawing.Size(64, 20)
        Me.mnuService.Text = "Серв&ис"
        '
        'mnuEditor
        '
        Me.mnuEditor.Image = My.Resources.Resources.editor
        Me.mnuEditor.Name = "mnuEditor"
        Me.mnuEditor.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnuEditor.Size = New System.Drawing.Size(260, 22)
        Me.mnuEditor.Text = "&Редактор тестов..."
        '
        'mnuJournal
        '
        Me.mnuJournal.Image = My.Resources.Resources.journal
        Me.mnuJournal.Name = "mnuJournal"
        Me.mnuJournal.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.mnuJournal.Size = New System.Drawing.Size(260, 22)
        Me.mnuJournal.Text = "&Журнал тестирований..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(257, 6)
        '
        'mnuOptions
        '
        Me.mnuOptions.Image = My.Resources.Resources.options32
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuOptions.Size = New System.Drawing.Size(260, 22)
        Me.mnuOptions.Text = "&Настройки..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpOnline, Me.mnuDonate, Me.mnuBugReport, Me.ToolStripMenuItem1, Me.mnuAbout, Me.mnuLicense, Me.mnuCheckUpdate})
        Me.mnuHelp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(70, 20)
        Me.mnuHelp.Text = "&Справка"
        '
        'mnuHelpOnline
        '
        Me.mnuHelpOnline.Image = My.Resources.Resources.help16
        Me.mnuHelpOnline.Name = "mnuHelpOnline"
        Me.mnuHelpOnline.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHelpOnline.Size = New System.Drawing.Size(280, 22)
        Me.mnuHelpOnline.Text = "&Центр справки и поддержки..."
        '
        'mnuDonate
        '
        Me.mnuDonate.Image = My.Resources.Resources.donate16
        Me.mnuDonate.Name = "mnuDonate"
        Me.mnuDonate.Size = New System.Drawing.Size(280, 22)
        Me.mnuDonate.Text = "&Поддержать проект..."
        '
        'mnuBugReport
        '
        Me.mnuBugReport.Image = My.Resources.Resources.bugreport16
        Me.mnuBugReport.Name = "mnuBugReport"
        Me.mnuBugReport.Size = New System.Drawing.Size(280, 22)
        Me.mnuBugReport.Text = "Сообщить об о&шибке..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(277, 6)
        '
        'mnuAbout
        '
        Me.mnuAbout.Image = My.Resources.Resources.about16
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.mnuAbout.Size = New System.Drawing.Size(280, 22)
        Me.mnuAbout.Text = "&О программе..."
        '
        'mnuLicense
        '
        Me.mnuLicense.Image = My.Resources.Resources.alicense
        Me.mnuLicense.Name = "mnuLicense"
        Me.mnuLicense.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.mnuLicense.Size = New System.Drawing.Size(280, 22)
        Me.mnuLicense.Text = "&Лицензионное соглашение..."
        '
        'mnuCheckUpdate
        '
        Me.mnuCheckUpdate.Image = My.Resources.Resources.update1
        Me.mnuCheckUpdate.Name = "mnuCheckUpdate"
        Me.mnuCheckUpdate.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.mnuCheckUpdate.Size = New System.Drawing.Size(280, 22)
        Me.mnuCheckUpdate.Text = "Проверка обновления..."
        '
        'ssBrain
        '
        Me.ssBrain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.ssBrain.Location = New System.Drawing.Point(0, 433)
        Me.ssBrain.Name = "ssBrain"
        Me.ssBrain.Size = New System.Drawing.Size(527, 22)
        Me.ssBrain.SizingGrip = False
        Me.ssBrain.TabIndex = 2
        Me.ssBrain.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(351, 17)
        Me.ToolStripStatusLabel1.Text = "Нажмите F1 для перехода в Центр справки и поддержки"
        '
        'lblWelcome
        '
        Me.lblWelcome.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblWelcome.Location = New System.Drawing.Point(12, 36)
        Me.lblWelcome.Name = "lblWelcome"
        Me.lblWelcome.Size = New System.Drawing.Size(500, 77)
        Me.lblWelcome.TabIndex = 3
        Me.lblWelcome.Text = "Добро пожаловать в BrainTransfer 1.0.0"
        Me.lblWelcome.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPoints
        '
        Me.lblPoints.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblPoints.Location = New System.Drawing.Point(11, 104)
        Me.lblPoints.Name = "lblPoints"
        Me.lblPoints.Size = New System.Drawing.Size(501, 39)
        Me.lblPoints.TabIndex = 3
        Me.lblPoints.Text = "..."
        Me.lblPoints.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInfo
        '
        Me.lblInfo.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(9, 168)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(505, 52)
        Me.lblInfo.TabIndex = 3
        Me.lblInfo.Text = "..."
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnJournal
        '
        Me.btnJournal.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnJournal.Image = My.Resources.Resources.journal
        Me.btnJournal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnJournal.Location = New System.Drawing.Point(265, 232)
        Me.btnJournal.Name = "btnJournal"
        Me.btnJournal.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.btnJournal.Size = New System.Drawing.Size(249, 90)
        Me.btnJournal.TabIndex = 0
        Me.btnJournal.Text = "Журнал тестирований..."
        Me.btnJournal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnJournal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnJournal.UseVisualStyleBackColor = True
        '
        'btnOptions
        '
        Me.btnOptions.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnOptions.Image = My.Resources.Resources.options
        Me.btnOptions.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOptions.Location = New System.Drawing.Point(265, 328)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.btnOptions.Size = New System.Drawing.Size(249, 90)
        Me.btnOptions.TabIndex = 0
        Me.btnOptions.Text = "Настройки..."
        Me.btnOptions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOptions.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'btnEditor
        '
        Me.btnEditor.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnEditor.Image = My.Resources.Resources.editor
        Me.btnEditor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditor.Location = New System.Drawing.Point(12, 328)
        Me.btnEditor.Name = "btnEditor"
        Me.btnEditor.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.btnEditor.Size = New System.Drawing.Size(247, 90)
        Me.btnEditor.TabIndex = 0
        Me.btnEditor.Text = "Редактор тестов..."
        Me.btnEditor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEditor.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnStart.Image = My.Resources.Resources.start
        Me.btnStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStart.Location = New System.Drawing.Point(12, 232)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.btnStart.Size = New System.Drawing.Size(247, 90)
        Me.btnStart.TabIndex = 0
        Me.btnStart.Text = "Начать тестирование..."
        Me.btnStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStart.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'lblAdvice
        '
        Me.lblAdvice.BackColor = System.Drawing.Color.Transparent
        Me.lblAdvice.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblAdvice.Location = New System.Drawing.Point(12, 89)
        Me.lblAdvice.Name = "lblAdvice"
        Me.lblAdvice.Size = New System.Drawing.Size(500, 140)
        Me.lblAdvice.TabIndex = 4
        Me.lblAdvice.Text = resources.GetString("lblAdvice.Text")
        Me.lblAdvice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartBT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 455)
        Me.Controls.Add(Me.lblAdvice)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblPoints)
        Me.Controls.Add(Me.lblWelcome)
        Me.Controls.Add(Me.ssBrain)
        Me.Controls.Add(Me.btnJournal)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.btnEditor)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "StartBT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BrainTransfer"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ssBrain.ResumeLayout(False)
        Me.ssBrain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnEditor As System.Windows.Forms.Button
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents btnJournal As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuService As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpOnline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuJournal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDonate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBugReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLicense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCheckUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ssBrain As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblWelcome As System.Windows.Forms.Label
    Friend WithEvents lblPoints As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblAdvice As System.Windows.Forms.Label
End Class
