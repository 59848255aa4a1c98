<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckUpdate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CheckUpdate))
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.txtInfoUpdate = New System.Windows.Forms.TextBox()
        Me.lblInfoUpdate = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblCurVersion = New System.Windows.Forms.Label()
        Me.lblCur = New System.Windows.Forms.Label()
        Me.lblThis = New System.Windows.Forms.Label()
        Me.lblThisVersion = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(261, 308)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(107, 30)
        Me.cmdClose.TabIndex = 13
        Me.cmdClose.Text = "Закрыть"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdDownload
        '
        Me.cmdDownload.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdDownload.Location = New System.Drawing.Point(12, 308)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(238, 30)
        Me.cmdDownload.TabIndex = 14
        Me.cmdDownload.Text = "Установить обновление"
        Me.cmdDownload.UseVisualStyleBackColor = True
        Me.cmdDownload.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 308)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(238, 30)
        Me.ProgressBar1.TabIndex = 12
        Me.ProgressBar1.Visible = False
        '
        'txtInfoUpdate
        '
        Me.txtInfoUpdate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtInfoUpdate.Location = New System.Drawing.Point(16, 119)
        Me.txtInfoUpdate.Multiline = True
        Me.txtInfoUpdate.Name = "txtInfoUpdate"
        Me.txtInfoUpdate.ReadOnly = True
        Me.txtInfoUpdate.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInfoUpdate.Size = New System.Drawing.Size(352, 183)
        Me.txtInfoUpdate.TabIndex = 11
        '
        'lblInfoUpdate
        '
        Me.lblInfoUpdate.AutoSize = True
        Me.lblInfoUpdate.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblInfoUpdate.Location = New System.Drawing.Point(12, 83)
        Me.lblInfoUpdate.Name = "lblInfoUpdate"
        Me.lblInfoUpdate.Size = New System.Drawing.Size(241, 19)
        Me.lblInfoUpdate.TabIndex = 5
        Me.lblInfoUpdate.Text = "Информация об обновлении"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDate.Location = New System.Drawing.Point(258, 84)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(108, 18)
        Me.lblDate.TabIndex = 6
        Me.lblDate.Text = "от 22.03.2015"
        '
        'lblCurVersion
        '
        Me.lblCurVersion.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblCurVersion.Location = New System.Drawing.Point(161, 47)
        Me.lblCurVersion.Name = "lblCurVersion"
        Me.lblCurVersion.Size = New System.Drawing.Size(207, 36)
        Me.lblCurVersion.TabIndex = 7
        Me.lblCurVersion.Text = "1.0.0"
        '
        'lblCur
        '
        Me.lblCur.AutoSize = True
        Me.lblCur.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblCur.Location = New System.Drawing.Point(10, 47)
        Me.lblCur.Name = "lblCur"
        Me.lblCur.Size = New System.Drawing.Size(143, 19)
        Me.lblCur.TabIndex = 8
        Me.lblCur.Text = "Текущая версия:"
        '
        'lblThis
        '
        Me.lblThis.AutoSize = True
        Me.lblThis.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblThis.Location = New System.Drawing.Point(12, 18)
        Me.lblThis.Name = "lblThis"
        Me.lblThis.Size = New System.Drawing.Size(120, 19)
        Me.lblThis.TabIndex = 9
        Me.lblThis.Text = "Ваша версия:"
        '
        'lblThisVersion
        '
        Me.lblThisVersion.AutoSize = True
        Me.lblThisVersion.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblThisVersion.Location = New System.Drawing.Point(161, 18)
        Me.lblThisVersion.Name = "lblThisVersion"
        Me.lblThisVersion.Size = New System.Drawing.Size(43, 18)
        Me.lblThisVersion.TabIndex = 10
        Me.lblThisVersion.Text = "1.0.0"
        '
        'CheckUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(383, 350)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdDownload)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.txtInfoUpdate)
        Me.Controls.Add(Me.lblInfoUpdate)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lblCurVersion)
        Me.Controls.Add(Me.lblCur)
        Me.Controls.Add(Me.lblThis)
        Me.Controls.Add(Me.lblThisVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CheckUpdate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Проверка обновления"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents txtInfoUpdate As System.Windows.Forms.TextBox
    Friend WithEvents lblInfoUpdate As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblCurVersion As System.Windows.Forms.Label
    Friend WithEvents lblCur As System.Windows.Forms.Label
    Friend WithEvents lblThis As System.Windows.Forms.Label
    Friend WithEvents lblThisVersion As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
End Class
