<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Options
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Options))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.tcOptions = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtWelcome = New System.Windows.Forms.TextBox()
        Me.cbWelcome = New System.Windows.Forms.CheckBox()
        Me.tbFontSize = New System.Windows.Forms.TrackBar()
        Me.lblBigFont = New System.Windows.Forms.Label()
        Me.lblNormalFont = New System.Windows.Forms.Label()
        Me.lblSmallFont = New System.Windows.Forms.Label()
        Me.lblFSize = New System.Windows.Forms.Label()
        Me.cbDontBack = New System.Windows.Forms.CheckBox()
        Me.cbErrors = New System.Windows.Forms.CheckBox()
        Me.tcOptions.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.tbFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(227, 307)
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
        Me.Cancel_Button.Location = New System.Drawing.Point(340, 307)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(107, 30)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Отмена"
        '
        'tcOptions
        '
        Me.tcOptions.Controls.Add(Me.TabPage2)
        Me.tcOptions.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tcOptions.Location = New System.Drawing.Point(12, 12)
        Me.tcOptions.Name = "tcOptions"
        Me.tcOptions.SelectedIndex = 0
        Me.tcOptions.Size = New System.Drawing.Size(435, 291)
        Me.tcOptions.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtWelcome)
        Me.TabPage2.Controls.Add(Me.cbWelcome)
        Me.TabPage2.Controls.Add(Me.tbFontSize)
        Me.TabPage2.Controls.Add(Me.lblBigFont)
        Me.TabPage2.Controls.Add(Me.lblNormalFont)
        Me.TabPage2.Controls.Add(Me.lblSmallFont)
        Me.TabPage2.Controls.Add(Me.lblFSize)
        Me.TabPage2.Controls.Add(Me.cbDontBack)
        Me.TabPage2.Controls.Add(Me.cbErrors)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(427, 262)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Тестирование"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtWelcome
        '
        Me.txtWelcome.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtWelcome.Location = New System.Drawing.Point(20, 47)
        Me.txtWelcome.MaxLength = 50
        Me.txtWelcome.Name = "txtWelcome"
        Me.txtWelcome.Size = New System.Drawing.Size(386, 25)
        Me.txtWelcome.TabIndex = 4
        '
        'cbWelcome
        '
        Me.cbWelcome.AutoSize = True
        Me.cbWelcome.Location = New System.Drawing.Point(20, 21)
        Me.cbWelcome.Name = "cbWelcome"
        Me.cbWelcome.Size = New System.Drawing.Size(204, 20)
        Me.cbWelcome.TabIndex = 3
        Me.cbWelcome.Text = "Пользователь по умолчанию:"
        Me.cbWelcome.UseVisualStyleBackColor = True
        '
        'tbFontSize
        '
        Me.tbFontSize.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.tbFontSize.LargeChange = 1
        Me.tbFontSize.Location = New System.Drawing.Point(20, 160)
        Me.tbFontSize.Maximum = 1
        Me.tbFontSize.Minimum = -1
        Me.tbFontSize.Name = "tbFontSize"
        Me.tbFontSize.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbFontSize.Size = New System.Drawing.Size(45, 88)
        Me.tbFontSize.TabIndex = 2
        '
        'lblBigFont
        '
        Me.lblBigFont.AutoSize = True
        Me.lblBigFont.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblBigFont.Location = New System.Drawing.Point(66, 216)
        Me.lblBigFont.Name = "lblBigFont"
        Me.lblBigFont.Size = New System.Drawing.Size(144, 22)
        Me.lblBigFont.TabIndex = 1
        Me.lblBigFont.Text = "Крупный (14 pt)"
        '
        'lblNormalFont
        '
        Me.lblNormalFont.AutoSize = True
        Me.lblNormalFont.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblNormalFont.Location = New System.Drawing.Point(67, 193)
        Me.lblNormalFont.Name = "lblNormalFont"
        Me.lblNormalFont.Size = New System.Drawing.Size(113, 17)
        Me.lblNormalFont.TabIndex = 1
        Me.lblNormalFont.Text = "Средний (11 pt)"
        '
        'lblSmallFont
        '
        Me.lblSmallFont.AutoSize = True
        Me.lblSmallFont.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblSmallFont.Location = New System.Drawing.Point(68, 169)
        Me.lblSmallFont.Name = "lblSmallFont"
        Me.lblSmallFont.Size = New System.Drawing.Size(81, 15)
        Me.lblSmallFont.TabIndex = 1
        Me.lblSmallFont.Text = "Мелкий (9 pt)"
        '
        'lblFSize
        '
        Me.lblFSize.AutoSize = True
        Me.lblFSize.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblFSize.Location = New System.Drawing.Point(17, 141)
        Me.lblFSize.Name = "lblFSize"
        Me.lblFSize.Size = New System.Drawing.Size(301, 16)
        Me.lblFSize.TabIndex = 1
        Me.lblFSize.Text = "Размер шрифта в полях для ввода ответов:"
        '
        'cbDontBack
        '
        Me.cbDontBack.AutoSize = True
        Me.cbDontBack.Location = New System.Drawing.Point(20, 108)
        Me.cbDontBack.Name = "cbDontBack"
        Me.cbDontBack.Size = New System.Drawing.Size(228, 20)
        Me.cbDontBack.TabIndex = 0
        Me.cbDontBack.Text = "Запретить возврат к началу теста"
        Me.cbDontBack.UseVisualStyleBackColor = True
        '
        'cbErrors
        '
        Me.cbErrors.AutoSize = True
        Me.cbErrors.Location = New System.Drawing.Point(20, 82)
        Me.cbErrors.Name = "cbErrors"
        Me.cbErrors.Size = New System.Drawing.Size(368, 20)
        Me.cbErrors.TabIndex = 0
        Me.cbErrors.Text = "Запретить проверку на ошибки в процессе тестирования"
        Me.cbErrors.UseVisualStyleBackColor = True
        '
        'Options
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(456, 347)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.tcOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Options"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Настройки - BrainTransfer"
        Me.tcOptions.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.tbFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tcOptions As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tbFontSize As System.Windows.Forms.TrackBar
    Friend WithEvents lblBigFont As System.Windows.Forms.Label
    Friend WithEvents lblNormalFont As System.Windows.Forms.Label
    Friend WithEvents lblSmallFont As System.Windows.Forms.Label
    Friend WithEvents lblFSize As System.Windows.Forms.Label
    Friend WithEvents cbDontBack As System.Windows.Forms.CheckBox
    Friend WithEvents cbErrors As System.Windows.Forms.CheckBox
    Friend WithEvents txtWelcome As System.Windows.Forms.TextBox
    Friend WithEvents cbWelcome As System.Windows.Forms.CheckBox

End Class
