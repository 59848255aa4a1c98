<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditorBT
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditorBT))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTheme = New System.Windows.Forms.Label()
        Me.txtTheme = New System.Windows.Forms.TextBox()
        Me.lblAuthor = New System.Windows.Forms.Label()
        Me.txtAuthor = New System.Windows.Forms.TextBox()
        Me.lvEditor = New System.Windows.Forms.ListView()
        Me.chQuest = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chAnswer = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblItemList = New System.Windows.Forms.Label()
        Me.txtQuestEditor = New System.Windows.Forms.TextBox()
        Me.txtAnswerEditor = New System.Windows.Forms.TextBox()
        Me.btnAddItemEditor = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTimeLimit = New System.Windows.Forms.Label()
        Me.numTimeLimit = New System.Windows.Forms.NumericUpDown()
        Me.lblInfoTimeLimit = New System.Windows.Forms.Label()
        Me.tsEditor = New System.Windows.Forms.ToolStrip()
        Me.toolNewTest = New System.Windows.Forms.ToolStripButton()
        Me.toolOpenTest = New System.Windows.Forms.ToolStripButton()
        Me.toolSaveTest = New System.Windows.Forms.ToolStripButton()
        Me.toolSaveAs = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolDeleteSelectedItems = New System.Windows.Forms.ToolStripButton()
        Me.ssEditor = New System.Windows.Forms.StatusStrip()
        Me.ssInfoMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssNameFile = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssSizeFile = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssDateFile = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssQuestN = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TimerQCount = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.numTimeLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsEditor.SuspendLayout()
        Me.ssEditor.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.58009!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.41991!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblTheme, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTheme, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAuthor, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAuthor, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 61)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(536, 64)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblTheme
        '
        Me.lblTheme.AutoSize = True
        Me.lblTheme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTheme.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTheme.Location = New System.Drawing.Point(3, 32)
        Me.lblTheme.Name = "lblTheme"
        Me.lblTheme.Size = New System.Drawing.Size(190, 32)
        Me.lblTheme.TabIndex = 1
        Me.lblTheme.Text = "Тема тестирования:"
        '
        'txtTheme
        '
        Me.txtTheme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTheme.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtTheme.Location = New System.Drawing.Point(199, 35)
        Me.txtTheme.MaxLength = 150
        Me.txtTheme.Name = "txtTheme"
        Me.txtTheme.Size = New System.Drawing.Size(334, 26)
        Me.txtTheme.TabIndex = 2
        '
        'lblAuthor
        '
        Me.lblAuthor.AutoSize = True
        Me.lblAuthor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAuthor.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblAuthor.Location = New System.Drawing.Point(3, 0)
        Me.lblAuthor.Name = "lblAuthor"
        Me.lblAuthor.Size = New System.Drawing.Size(190, 32)
        Me.lblAuthor.TabIndex = 1
        Me.lblAuthor.Text = "Составитель теста:"
        '
        'txtAuthor
        '
        Me.txtAuthor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAuthor.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtAuthor.Location = New System.Drawing.Point(199, 3)
        Me.txtAuthor.MaxLength = 50
        Me.txtAuthor.Name = "txtAuthor"
        Me.txtAuthor.Size = New System.Drawing.Size(334, 26)
        Me.txtAuthor.TabIndex = 2
        '
        'lvEditor
        '
        Me.lvEditor.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chQuest, Me.chAnswer})
        Me.lvEditor.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lvEditor.FullRowSelect = True
        Me.lvEditor.GridLines = True
        Me.lvEditor.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvEditor.HideSelection = False
        Me.lvEditor.LabelEdit = True
        Me.lvEditor.Location = New System.Drawing.Point(12, 168)
        Me.lvEditor.Name = "lvEditor"
        Me.lvEditor.Size = New System.Drawing.Size(830, 254)
        Me.lvEditor.TabIndex = 2
        Me.lvEditor.UseCompatibleStateImageBehavior = False
        Me.lvEditor.View = System.Windows.Forms.View.Details
        '
        'chQuest
        '
        Me.chQuest.Text = "Вопросы"
        Me.chQuest.Width = 550
        '
        'chAnswer
        '
        Me.chAnswer.Text = "Ответы"
        Me.chAnswer.Width = 250
        '
        'lblItemList
        '
        Me.lblItemList.AutoSize = True
        Me.lblItemList.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblItemList.Location = New System.Drawing.Point(12, 137)
        Me.lblItemList.Name = "lblItemList"
        Me.lblItemList.Size = New System.Drawing.Size(212, 18)
        Me.lblItemList.TabIndex = 3
        Me.lblItemList.Text = "Список вопросов и ответов:"
        '
        'txtQuestEditor
        '
        Me.txtQuestEditor.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtQuestEditor.ForeColor = System.Drawing.Color.DarkGray
        Me.txtQuestEditor.Location = New System.Drawing.Point(12, 434)
        Me.txtQuestEditor.MaxLength = 350
        Me.txtQuestEditor.Multiline = True
        Me.txtQuestEditor.Name = "txtQuestEditor"
        Me.txtQuestEditor.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQuestEditor.Size = New System.Drawing.Size(830, 50)
        Me.txtQuestEditor.TabIndex = 4
        Me.txtQuestEditor.Text = "Текст вопроса (до 350 символов)"
        '
        'txtAnswerEditor
        '
        Me.txtAnswerEditor.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtAnswerEditor.ForeColor = System.Drawing.Color.DarkGray
        Me.txtAnswerEditor.Location = New System.Drawing.Point(12, 496)
        Me.txtAnswerEditor.MaxLength = 30
        Me.txtAnswerEditor.Name = "txtAnswerEditor"
        Me.txtAnswerEditor.Size = New System.Drawing.Size(668, 26)
        Me.txtAnswerEditor.TabIndex = 4
        Me.txtAnswerEditor.Text = " Текст ответа (до 30 символов)"
        '
        'btnAddItemEditor
        '
        Me.btnAddItemEditor.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddItemEditor.Location = New System.Drawing.Point(690, 493)
        Me.btnAddItemEditor.Name = "btnAddItemEditor"
        Me.btnAddItemEditor.Size = New System.Drawing.Size(151, 31)
        Me.btnAddItemEditor.TabIndex = 5
        Me.btnAddItemEditor.Text = "Добавить"
        Me.btnAddItemEditor.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.01767!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.98233!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblTimeLimit, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.numTimeLimit, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblInfoTimeLimit, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(558, 58)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(283, 66)
        Me.TableLayoutPanel2.TabIndex = 6
        '
        'lblTimeLimit
        '
        Me.lblTimeLimit.AutoSize = True
        Me.lblTimeLimit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTimeLimit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTimeLimit.Location = New System.Drawing.Point(3, 0)
        Me.lblTimeLimit.Name = "lblTimeLimit"
        Me.lblTimeLimit.Size = New System.Drawing.Size(173, 33)
        Me.lblTimeLimit.TabIndex = 0
        Me.lblTimeLimit.Text = "Ограничение времени:"
        '
        'numTimeLimit
        '
        Me.numTimeLimit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numTimeLimit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.numTimeLimit.Increment = New Decimal(New Integer() {60, 0, 0, 0})
        Me.numTimeLimit.Location = New System.Drawing.Point(187, 3)
        Me.numTimeLimit.Maximum = New Decimal(New Integer() {10800, 0, 0, 0})
        Me.numTimeLimit.Name = "numTimeLimit"
        Me.numTimeLimit.Size = New System.Drawing.Size(93, 26)
        Me.numTimeLimit.TabIndex = 1
        Me.numTimeLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInfoTimeLimit
        '
        Me.lblInfoTimeLimit.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.lblInfoTimeLimit, 2)
        Me.lblInfoTimeLimit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfoTimeLimit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblInfoTimeLimit.Location = New System.Drawing.Point(3, 33)
        Me.lblInfoTimeLimit.Name = "lblInfoTimeLimit"
        Me.lblInfoTimeLimit.Size = New System.Drawing.Size(277, 33)
        Me.lblInfoTimeLimit.TabIndex = 2
        Me.lblInfoTimeLimit.Text = " 0 - без ограничений, 300 - 5 минут, 600 - 10 минут, ..."
        '
        'tsEditor
        '
        Me.tsEditor.AutoSize = False
        Me.tsEditor.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsEditor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolNewTest, Me.toolOpenTest, Me.toolSaveTest, Me.toolSaveAs, Me.ToolStripSeparator1, Me.toolDeleteSelectedItems})
        Me.tsEditor.Location = New System.Drawing.Point(0, 0)
        Me.tsEditor.Name = "tsEditor"
        Me.tsEditor.Size = New System.Drawing.Size(855, 48)
        Me.tsEditor.TabIndex = 7
        Me.tsEditor.Text = "ToolStrip1"
        '
        'toolNewTest
        '
        Me.toolNewTest.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.toolNewTest.Image = Global.BrainTransfer.My.Resources.Resources.n2ew
        Me.toolNewTest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolNewTest.Name = "toolNewTest"
        Me.toolNewTest.Size = New System.Drawing.Size(107, 45)
        Me.toolNewTest.Text = "Новый тест"
        '
        'toolOpenTest
        '
        Me.toolOpenTest.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.toolOpenTest.Image = Global.BrainTransfer.My.Resources.Resources.open
        Me.toolOpenTest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolOpenTest.Name = "toolOpenTest"
        Me.toolOpenTest.Size = New System.Drawing.Size(100, 45)
        Me.toolOpenTest.Text = "Открыть..."
        '
        'toolSaveTest
        '
        Me.toolSaveTest.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.toolSaveTest.Image = Global.BrainTransfer.My.Resources.Resources.save
        Me.toolSaveTest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolSaveTest.Name = "toolSaveTest"
        Me.toolSaveTest.Size = New System.Drawing.Size(101, 45)
        Me.toolSaveTest.Text = "Сохранить"
        '
        'toolSaveAs
        '
        Me.toolSaveAs.Image = Global.BrainTransfer.My.Resources.Resources.save
        Me.toolSaveAs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolSaveAs.Name = "toolSaveAs"
        Me.toolSaveAs.Size = New System.Drawing.Size(145, 45)
        Me.toolSaveAs.Text = "Сохранить как..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 48)
        '
        'toolDeleteSelectedItems
        '
        Me.toolDeleteSelectedItems.Image = Global.BrainTransfer.My.Resources.Resources.off21
        Me.toolDeleteSelectedItems.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolDeleteSelectedItems.Name = "toolDeleteSelectedItems"
        Me.toolDeleteSelectedItems.Size = New System.Drawing.Size(176, 45)
        Me.toolDeleteSelectedItems.Text = "Удалить выбранные"
        '
        'ssEditor
        '
        Me.ssEditor.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ssEditor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssInfoMessage, Me.ssNameFile, Me.ssSizeFile, Me.ssDateFile, Me.ssQuestN})
        Me.ssEditor.Location = New System.Drawing.Point(0, 537)
        Me.ssEditor.Name = "ssEditor"
        Me.ssEditor.Size = New System.Drawing.Size(855, 26)
        Me.ssEditor.SizingGrip = False
        Me.ssEditor.TabIndex = 8
        Me.ssEditor.Text = "StatusStrip1"
        '
        'ssInfoMessage
        '
        Me.ssInfoMessage.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ssInfoMessage.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ssInfoMessage.Name = "ssInfoMessage"
        Me.ssInfoMessage.Size = New System.Drawing.Size(24, 21)
        Me.ssInfoMessage.Text = "..."
        '
        'ssNameFile
        '
        Me.ssNameFile.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ssNameFile.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ssNameFile.Name = "ssNameFile"
        Me.ssNameFile.Size = New System.Drawing.Size(24, 21)
        Me.ssNameFile.Text = "..."
        '
        'ssSizeFile
        '
        Me.ssSizeFile.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ssSizeFile.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ssSizeFile.Name = "ssSizeFile"
        Me.ssSizeFile.Size = New System.Drawing.Size(24, 21)
        Me.ssSizeFile.Text = "..."
        '
        'ssDateFile
        '
        Me.ssDateFile.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ssDateFile.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ssDateFile.Name = "ssDateFile"
        Me.ssDateFile.Size = New System.Drawing.Size(24, 21)
        Me.ssDateFile.Text = "..."
        '
        'ssQuestN
        '
        Me.ssQuestN.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ssQuestN.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ssQuestN.Name = "ssQuestN"
        Me.ssQuestN.Size = New System.Drawing.Size(82, 21)
        Me.ssQuestN.Text = "Вопросов:"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TimerQCount
        '
        Me.TimerQCount.Interval = 1000
        '
        'EditorBT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(855, 563)
        Me.Controls.Add(Me.ssEditor)
        Me.Controls.Add(Me.tsEditor)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.btnAddItemEditor)
        Me.Controls.Add(Me.txtAnswerEditor)
        Me.Controls.Add(Me.txtQuestEditor)
        Me.Controls.Add(Me.lblItemList)
        Me.Controls.Add(Me.lvEditor)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "EditorBT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Редактор тестов - BrainTransfer"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.numTimeLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsEditor.ResumeLayout(False)
        Me.tsEditor.PerformLayout()
        Me.ssEditor.ResumeLayout(False)
        Me.ssEditor.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTheme As System.Windows.Forms.Label
    Friend WithEvents txtTheme As System.Windows.Forms.TextBox
    Friend WithEvents lblAuthor As System.Windows.Forms.Label
    Friend WithEvents txtAuthor As System.Windows.Forms.TextBox
    Friend WithEvents lvEditor As System.Windows.Forms.ListView
    Friend WithEvents chQuest As System.Windows.Forms.ColumnHeader
    Friend WithEvents chAnswer As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblItemList As System.Windows.Forms.Label
    Friend WithEvents txtQuestEditor As System.Windows.Forms.TextBox
    Friend WithEvents txtAnswerEditor As System.Windows.Forms.TextBox
    Friend WithEvents btnAddItemEditor As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTimeLimit As System.Windows.Forms.Label
    Friend WithEvents numTimeLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblInfoTimeLimit As System.Windows.Forms.Label
    Friend WithEvents tsEditor As System.Windows.Forms.ToolStrip
    Friend WithEvents toolNewTest As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolOpenTest As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolSaveTest As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolDeleteSelectedItems As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ssEditor As System.Windows.Forms.StatusStrip
    Friend WithEvents toolSaveAs As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ssNameFile As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssSizeFile As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssDateFile As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssQuestN As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssInfoMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TimerQCount As System.Windows.Forms.Timer
End Class
