<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectTest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectTest))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.txtWhoIs = New System.Windows.Forms.TextBox()
        Me.btnSelectTest = New System.Windows.Forms.Button()
        Me.lblHowName = New System.Windows.Forms.Label()
        Me.lblSelTest = New System.Windows.Forms.Label()
        Me.lblSelTest2 = New System.Windows.Forms.Label()
        Me.lblHowName2 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lblCountQ = New System.Windows.Forms.Label()
        Me.lblCountQuest = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(165, 210)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(107, 30)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "ОК"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Cancel_Button.Location = New System.Drawing.Point(278, 210)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(107, 30)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Отмена"
        '
        'txtWhoIs
        '
        Me.txtWhoIs.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtWhoIs.Location = New System.Drawing.Point(12, 75)
        Me.txtWhoIs.Name = "txtWhoIs"
        Me.txtWhoIs.Size = New System.Drawing.Size(373, 25)
        Me.txtWhoIs.TabIndex = 1
        '
        'btnSelectTest
        '
        Me.btnSelectTest.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnSelectTest.Location = New System.Drawing.Point(278, 118)
        Me.btnSelectTest.Name = "btnSelectTest"
        Me.btnSelectTest.Size = New System.Drawing.Size(107, 30)
        Me.btnSelectTest.TabIndex = 2
        Me.btnSelectTest.Text = "Обзор..."
        Me.btnSelectTest.UseVisualStyleBackColor = True
        '
        'lblHowName
        '
        Me.lblHowName.AutoSize = True
        Me.lblHowName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblHowName.Location = New System.Drawing.Point(9, 21)
        Me.lblHowName.Name = "lblHowName"
        Me.lblHowName.Size = New System.Drawing.Size(168, 17)
        Me.lblHowName.TabIndex = 3
        Me.lblHowName.Text = "Как к вам обращаться?"
        '
        'lblSelTest
        '
        Me.lblSelTest.AutoSize = True
        Me.lblSelTest.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblSelTest.Location = New System.Drawing.Point(9, 118)
        Me.lblSelTest.Name = "lblSelTest"
        Me.lblSelTest.Size = New System.Drawing.Size(115, 17)
        Me.lblSelTest.TabIndex = 3
        Me.lblSelTest.Text = "Выберите тест:"
        '
        'lblSelTest2
        '
        Me.lblSelTest2.AutoSize = True
        Me.lblSelTest2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblSelTest2.Location = New System.Drawing.Point(9, 135)
        Me.lblSelTest2.Name = "lblSelTest2"
        Me.lblSelTest2.Size = New System.Drawing.Size(101, 15)
        Me.lblSelTest2.TabIndex = 3
        Me.lblSelTest2.Text = "Файл не выбран"
        '
        'lblHowName2
        '
        Me.lblHowName2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblHowName2.Location = New System.Drawing.Point(9, 40)
        Me.lblHowName2.Name = "lblHowName2"
        Me.lblHowName2.Size = New System.Drawing.Size(382, 32)
        Me.lblHowName2.TabIndex = 3
        Me.lblHowName2.Text = "(необязательно, для статистики в журнале тестирований)"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblCountQ
        '
        Me.lblCountQ.AutoSize = True
        Me.lblCountQ.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblCountQ.Location = New System.Drawing.Point(9, 176)
        Me.lblCountQ.Name = "lblCountQ"
        Me.lblCountQ.Size = New System.Drawing.Size(160, 17)
        Me.lblCountQ.TabIndex = 3
        Me.lblCountQ.Text = "Количество вопросов:"
        '
        'lblCountQuest
        '
        Me.lblCountQuest.AutoSize = True
        Me.lblCountQuest.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblCountQuest.Location = New System.Drawing.Point(171, 176)
        Me.lblCountQuest.Name = "lblCountQuest"
        Me.lblCountQuest.Size = New System.Drawing.Size(20, 17)
        Me.lblCountQuest.TabIndex = 3
        Me.lblCountQuest.Text = "..."
        '
        'SelectTest
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(397, 252)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.lblSelTest2)
        Me.Controls.Add(Me.lblCountQuest)
        Me.Controls.Add(Me.lblCountQ)
        Me.Controls.Add(Me.lblSelTest)
        Me.Controls.Add(Me.lblHowName2)
        Me.Controls.Add(Me.lblHowName)
        Me.Controls.Add(Me.btnSelectTest)
        Me.Controls.Add(Me.txtWhoIs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectTest"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Выбор теста - BrainTransfer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents txtWhoIs As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectTest As System.Windows.Forms.Button
    Friend WithEvents lblHowName As System.Windows.Forms.Label
    Friend WithEvents lblSelTest As System.Windows.Forms.Label
    Friend WithEvents lblSelTest2 As System.Windows.Forms.Label
    Friend WithEvents lblHowName2 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblCountQ As System.Windows.Forms.Label
    Friend WithEvents lblCountQuest As System.Windows.Forms.Label

End Class
