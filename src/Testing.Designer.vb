<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Testing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Testing))
        Me.gbSteps = New System.Windows.Forms.GroupBox()
        Me.gbQ8 = New System.Windows.Forms.GroupBox()
        Me.lblQ8 = New System.Windows.Forms.Label()
        Me.txtA8 = New System.Windows.Forms.TextBox()
        Me.gbQ7 = New System.Windows.Forms.GroupBox()
        Me.lblQ7 = New System.Windows.Forms.Label()
        Me.txtA7 = New System.Windows.Forms.TextBox()
        Me.gbQ6 = New System.Windows.Forms.GroupBox()
        Me.lblQ6 = New System.Windows.Forms.Label()
        Me.txtA6 = New System.Windows.Forms.TextBox()
        Me.gbQ5 = New System.Windows.Forms.GroupBox()
        Me.lblQ5 = New System.Windows.Forms.Label()
        Me.txtA5 = New System.Windows.Forms.TextBox()
        Me.gbQ4 = New System.Windows.Forms.GroupBox()
        Me.lblQ4 = New System.Windows.Forms.Label()
        Me.txtA4 = New System.Windows.Forms.TextBox()
        Me.gbQ3 = New System.Windows.Forms.GroupBox()
        Me.lblQ3 = New System.Windows.Forms.Label()
        Me.txtA3 = New System.Windows.Forms.TextBox()
        Me.gbQ2 = New System.Windows.Forms.GroupBox()
        Me.lblQ2 = New System.Windows.Forms.Label()
        Me.txtA2 = New System.Windows.Forms.TextBox()
        Me.gbQ1 = New System.Windows.Forms.GroupBox()
        Me.lblQ1 = New System.Windows.Forms.Label()
        Me.txtA1 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblElTime = New System.Windows.Forms.Label()
        Me.lblThemeName = New System.Windows.Forms.Label()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.lblTheme = New System.Windows.Forms.Label()
        Me.lblElTimeText = New System.Windows.Forms.Label()
        Me.lblRemTimeText = New System.Windows.Forms.Label()
        Me.lblRemTime = New System.Windows.Forms.Label()
        Me.lblAuthorName = New System.Windows.Forms.Label()
        Me.lblAuthorText = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnFindErrors = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnForward = New System.Windows.Forms.Button()
        Me.TimerElapsed = New System.Windows.Forms.Timer(Me.components)
        Me.gbSteps.SuspendLayout()
        Me.gbQ8.SuspendLayout()
        Me.gbQ7.SuspendLayout()
        Me.gbQ6.SuspendLayout()
        Me.gbQ5.SuspendLayout()
        Me.gbQ4.SuspendLayout()
        Me.gbQ3.SuspendLayout()
        Me.gbQ2.SuspendLayout()
        Me.gbQ1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbSteps
        '
        Me.gbSteps.Controls.Add(Me.gbQ8)
        Me.gbSteps.Controls.Add(Me.gbQ7)
        Me.gbSteps.Controls.Add(Me.gbQ6)
        Me.gbSteps.Controls.Add(Me.gbQ5)
        Me.gbSteps.Controls.Add(Me.gbQ4)
        Me.gbSteps.Controls.Add(Me.gbQ3)
        Me.gbSteps.Controls.Add(Me.gbQ2)
        Me.gbSteps.Controls.Add(Me.gbQ1)
        Me.gbSteps.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbSteps.Location = New System.Drawing.Point(6, 73)
        Me.gbSteps.Name = "gbSteps"
        Me.gbSteps.Size = New System.Drawing.Size(942, 439)
        Me.gbSteps.TabIndex = 0
        Me.gbSteps.TabStop = False
        Me.gbSteps.Text = "Этап 10"
        '
        'gbQ8
        '
        Me.gbQ8.Controls.Add(Me.lblQ8)
        Me.gbQ8.Controls.Add(Me.txtA8)
        Me.gbQ8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbQ8.Location = New System.Drawing.Point(476, 334)
        Me.gbQ8.Name = "gbQ8"
        Me.gbQ8.Size = New System.Drawing.Size(460, 99)
        Me.gbQ8.TabIndex = 7
        Me.gbQ8.TabStop = False
        Me.gbQ8.Text = "Вопрос №8"
        '
        'lblQ8
        '
        Me.lblQ8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblQ8.Location = New System.Drawing.Point(6, 16)
        Me.lblQ8.Name = "lblQ8"
        Me.lblQ8.Size = New System.Drawing.Size(448, 49)
        Me.lblQ8.TabIndex = 10
        Me.lblQ8.Text = "..."
        '
        'txtA8
        '
        Me.txtA8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtA8.Location = New System.Drawing.Point(6, 68)
        Me.txtA8.Name = "txtA8"
        Me.txtA8.Size = New System.Drawing.Size(448, 25)
        Me.txtA8.TabIndex = 7
        '
        'gbQ7
        '
        Me.gbQ7.Controls.Add(Me.lblQ7)
        Me.gbQ7.Controls.Add(Me.txtA7)
        Me.gbQ7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbQ7.Location = New System.Drawing.Point(6, 334)
        Me.gbQ7.Name = "gbQ7"
        Me.gbQ7.Size = New System.Drawing.Size(460, 99)
        Me.gbQ7.TabIndex = 6
        Me.gbQ7.TabStop = False
        Me.gbQ7.Text = "Вопрос №7"
        '
        'lblQ7
        '
        Me.lblQ7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblQ7.Location = New System.Drawing.Point(6, 16)
        Me.lblQ7.Name = "lblQ7"
        Me.lblQ7.Size = New System.Drawing.Size(448, 49)
        Me.lblQ7.TabIndex = 1
        Me.lblQ7.Text = "..."
        '
        'txtA7
        '
        Me.txtA7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtA7.Location = New System.Drawing.Point(6, 68)
        Me.txtA7.Name = "txtA7"
        Me.txtA7.Size = New System.Drawing.Size(448, 25)
        Me.txtA7.TabIndex = 6
        '
        'gbQ6
        '
        Me.gbQ6.Controls.Add(Me.lblQ6)
        Me.gbQ6.Controls.Add(Me.txtA6)
        Me.gbQ6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbQ6.Location = New System.Drawing.Point(476, 229)
        Me.gbQ6.Name = "gbQ6"
        Me.gbQ6.Size = New System.Drawing.Size(460, 99)
        Me.gbQ6.TabIndex = 5
        Me.gbQ6.TabStop = False
        Me.gbQ6.Text = "Вопрос №6"
        '
        'lblQ6
        '
        Me.lblQ6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblQ6.Location = New System.Drawing.Point(6, 16)
        Me.lblQ6.Name = "lblQ6"
        Me.lblQ6.Size = New System.Drawing.Size(448, 49)
        Me.lblQ6.TabIndex = 1
        Me.lblQ6.Text = "..."
        '
        'txtA6
        '
        Me.txtA6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtA6.Location = New System.Drawing.Point(6, 68)
        Me.txtA6.Name = "txtA6"
        Me.txtA6.Size = New System.Drawing.Size(448, 25)
        Me.txtA6.TabIndex = 5
        '
        'gbQ5
        '
        Me.gbQ5.Controls.Add(Me.lblQ5)
        Me.gbQ5.Controls.Add(Me.txtA5)
        Me.gbQ5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbQ5.Location = New System.Drawing.Point(6, 229)
        Me.gbQ5.Name = "gbQ5"
        Me.gbQ5.Size = New System.Drawing.Size(460, 99)
        Me.gbQ5.TabIndex = 4
        Me.gbQ5.TabStop = False
        Me.gbQ5.Text = "Вопрос №5"
        '
        'lblQ5
        '
        Me.lblQ5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblQ5.Location = New System.Drawing.Point(6, 16)
        Me.lblQ5.Name = "lblQ5"
        Me.lblQ5.Size = New System.Drawing.Size(448, 49)
        Me.lblQ5.TabIndex = 1
        Me.lblQ5.Text = "..."
        '
        'txtA5
        '
        Me.txtA5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtA5.Location = New System.Drawing.Point(6, 68)
        Me.txtA5.Name = "txtA5"
        Me.txtA5.Size = New System.Drawing.Size(448, 25)
        Me.txtA5.TabIndex = 4
        '
        'gbQ4
        '
        Me.gbQ4.Controls.Add(Me.lblQ4)
        Me.gbQ4.Controls.Add(Me.txtA4)
        Me.gbQ4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbQ4.Location = New System.Drawing.Point(476, 124)
        Me.gbQ4.Name = "gbQ4"
        Me.gbQ4.Size = New System.Drawing.Size(460, 99)
        Me.gbQ4.TabIndex = 3
        Me.gbQ4.TabStop = False
        Me.gbQ4.Text = "Вопрос №4"
        '
        'lblQ4
        '
        Me.lblQ4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblQ4.Location = New System.Drawing.Point(6, 16)
        Me.lblQ4.Name = "lblQ4"
        Me.lblQ4.Size = New System.Drawing.Size(448, 49)
        Me.lblQ4.TabIndex = 1
        Me.lblQ4.Text = "..."
        '
        'txtA4
        '
        Me.txtA4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtA4.Location = New System.Drawing.Point(6, 68)
        Me.txtA4.Name = "txtA4"
        Me.txtA4.Size = New System.Drawing.Size(448, 25)
        Me.txtA4.TabIndex = 3
        '
        'gbQ3
        '
        Me.gbQ3.Controls.Add(Me.lblQ3)
        Me.gbQ3.Controls.Add(Me.txtA3)
        Me.gbQ3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbQ3.Location = New System.Drawing.Point(6, 124)
        Me.gbQ3.Name = "gbQ3"
        Me.gbQ3.Size = New System.Drawing.Size(460, 99)
        Me.gbQ3.TabIndex = 2
        Me.gbQ3.TabStop = False
        Me.gbQ3.Text = "Вопрос №3"
        '
        'lblQ3
        '
        Me.lblQ3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblQ3.Location = New System.Drawing.Point(6, 16)
        Me.lblQ3.Name = "lblQ3"
        Me.lblQ3.Size = New System.Drawing.Size(448, 49)
        Me.lblQ3.TabIndex = 1
        Me.lblQ3.Text = "..."
        '
        'txtA3
        '
        Me.txtA3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtA3.Location = New System.Drawing.Point(6, 68)
        Me.txtA3.Name = "txtA3"
        Me.txtA3.Size = New System.Drawing.Size(448, 25)
        Me.txtA3.TabIndex = 2
        '
        'gbQ2
        '
        Me.gbQ2.Controls.Add(Me.lblQ2)
        Me.gbQ2.Controls.Add(Me.txtA2)
        Me.gbQ2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbQ2.Location = New System.Drawing.Point(476, 19)
        Me.gbQ2.Name = "gbQ2"
        Me.gbQ2.Size = New System.Drawing.Size(460, 99)
        Me.gbQ2.TabIndex = 1
        Me.gbQ2.TabStop = False
        Me.gbQ2.Text = "Вопрос №2"
        '
        'lblQ2
        '
        Me.lblQ2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblQ2.Location = New System.Drawing.Point(6, 16)
        Me.lblQ2.Name = "lblQ2"
        Me.lblQ2.Size = New System.Drawing.Size(448, 49)
        Me.lblQ2.TabIndex = 1
        Me.lblQ2.Text = "..."
        '
        'txtA2
        '
        Me.txtA2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtA2.Location = New System.Drawing.Point(6, 68)
        Me.txtA2.Name = "txtA2"
        Me.txtA2.Size = New System.Drawing.Size(448, 25)
        Me.txtA2.TabIndex = 1
        '
        'gbQ1
        '
        Me.gbQ1.Controls.Add(Me.lblQ1)
        Me.gbQ1.Controls.Add(Me.txtA1)
        Me.gbQ1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbQ1.Location = New System.Drawing.Point(6, 19)
        Me.gbQ1.Name = "gbQ1"
        Me.gbQ1.Size = New System.Drawing.Size(460, 99)
        Me.gbQ1.TabIndex = 0
        Me.gbQ1.TabStop = False
        Me.gbQ1.Text = "Вопрос №1"
        '
        'lblQ1
        '
        Me.lblQ1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblQ1.Location = New System.Drawing.Point(6, 16)
        Me.lblQ1.Name = "lblQ1"
        Me.lblQ1.Size = New System.Drawing.Size(448, 49)
        Me.lblQ1.TabIndex = 1
        Me.lblQ1.Text = "..."
        '
        'txtA1
        '
        Me.txtA1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtA1.Location = New System.Drawing.Point(6, 68)
        Me.txtA1.Name = "txtA1"
        Me.txtA1.Size = New System.Drawing.Size(448, 25)
        Me.txtA1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 7
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.26087!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 71.73913!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 152.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 76.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 164.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblElTime, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblThemeName, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblUsername, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblUser, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTheme, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblElTimeText, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRemTimeText, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRemTime, 6, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 9)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(934, 50)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'lblElTime
        '
        Me.lblElTime.AutoSize = True
        Me.lblElTime.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblElTime.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblElTime.Location = New System.Drawing.Point(621, 25)
        Me.lblElTime.Name = "lblElTime"
        Me.lblElTime.Size = New System.Drawing.Size(44, 25)
        Me.lblElTime.TabIndex = 2
        Me.lblElTime.Text = "00:00"
        Me.lblElTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblThemeName
        '
        Me.lblThemeName.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblThemeName, 3)
        Me.lblThemeName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblThemeName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblThemeName.Location = New System.Drawing.Point(621, 0)
        Me.lblThemeName.Name = "lblThemeName"
        Me.lblThemeName.Size = New System.Drawing.Size(20, 25)
        Me.lblThemeName.TabIndex = 2
        Me.lblThemeName.Text = "..."
        Me.lblThemeName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblUsername.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblUsername.Location = New System.Drawing.Point(130, 0)
        Me.lblUsername.Name = "lblUsername"
        Me.TableLayoutPanel1.SetRowSpan(Me.lblUsername, 2)
        Me.lblUsername.Size = New System.Drawing.Size(318, 17)
        Me.lblUsername.TabIndex = 2
        Me.lblUsername.Text = "неизвестный"
        Me.lblUsername.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUser
        '
        Me.lblUser.AutoSize = True
        Me.lblUser.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblUser.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblUser.Location = New System.Drawing.Point(3, 0)
        Me.lblUser.Name = "lblUser"
        Me.TableLayoutPanel1.SetRowSpan(Me.lblUser, 2)
        Me.lblUser.Size = New System.Drawing.Size(121, 18)
        Me.lblUser.TabIndex = 2
        Me.lblUser.Text = "Пользователь:"
        Me.lblUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTheme
        '
        Me.lblTheme.AutoSize = True
        Me.lblTheme.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTheme.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTheme.Location = New System.Drawing.Point(469, 0)
        Me.lblTheme.Name = "lblTheme"
        Me.lblTheme.Size = New System.Drawing.Size(49, 25)
        Me.lblTheme.TabIndex = 2
        Me.lblTheme.Text = "Тема:"
        Me.lblTheme.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblElTimeText
        '
        Me.lblElTimeText.AutoSize = True
        Me.lblElTimeText.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblElTimeText.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblElTimeText.Location = New System.Drawing.Point(469, 25)
        Me.lblElTimeText.Name = "lblElTimeText"
        Me.lblElTimeText.Size = New System.Drawing.Size(141, 25)
        Me.lblElTimeText.TabIndex = 2
        Me.lblElTimeText.Text = "Прошло времени:"
        Me.lblElTimeText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRemTimeText
        '
        Me.lblRemTimeText.AutoSize = True
        Me.lblRemTimeText.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblRemTimeText.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRemTimeText.Location = New System.Drawing.Point(697, 25)
        Me.lblRemTimeText.Name = "lblRemTimeText"
        Me.lblRemTimeText.Size = New System.Drawing.Size(151, 25)
        Me.lblRemTimeText.TabIndex = 2
        Me.lblRemTimeText.Text = "Осталось времени:"
        Me.lblRemTimeText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRemTime
        '
        Me.lblRemTime.AutoSize = True
        Me.lblRemTime.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblRemTime.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRemTime.Location = New System.Drawing.Point(861, 25)
        Me.lblRemTime.Name = "lblRemTime"
        Me.lblRemTime.Size = New System.Drawing.Size(44, 25)
        Me.lblRemTime.TabIndex = 2
        Me.lblRemTime.Text = "00:00"
        Me.lblRemTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAuthorName
        '
        Me.lblAuthorName.AutoSize = True
        Me.lblAuthorName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAuthorName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblAuthorName.Location = New System.Drawing.Point(151, 0)
        Me.lblAuthorName.Name = "lblAuthorName"
        Me.lblAuthorName.Size = New System.Drawing.Size(20, 27)
        Me.lblAuthorName.TabIndex = 2
        Me.lblAuthorName.Text = "..."
        Me.lblAuthorName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAuthorText
        '
        Me.lblAuthorText.AutoSize = True
        Me.lblAuthorText.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAuthorText.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblAuthorText.Location = New System.Drawing.Point(3, 0)
        Me.lblAuthorText.Name = "lblAuthorText"
        Me.lblAuthorText.Size = New System.Drawing.Size(135, 27)
        Me.lblAuthorText.TabIndex = 2
        Me.lblAuthorText.Text = "Составитель теста:"
        Me.lblAuthorText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(942, 64)
        Me.GroupBox10.TabIndex = 3
        Me.GroupBox10.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.90578!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.09422!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblAuthorName, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblAuthorText, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(6, 525)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(467, 27)
        Me.TableLayoutPanel2.TabIndex = 4
        '
        'btnFindErrors
        '
        Me.btnFindErrors.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnFindErrors.Location = New System.Drawing.Point(482, 518)
        Me.btnFindErrors.Name = "btnFindErrors"
        Me.btnFindErrors.Size = New System.Drawing.Size(152, 34)
        Me.btnFindErrors.TabIndex = 10
        Me.btnFindErrors.Text = "Найти ошибки"
        Me.btnFindErrors.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnBack.Location = New System.Drawing.Point(640, 518)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(152, 34)
        Me.btnBack.TabIndex = 9
        Me.btnBack.Text = "Вернуться к началу"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnForward
        '
        Me.btnForward.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnForward.Location = New System.Drawing.Point(798, 518)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(152, 34)
        Me.btnForward.TabIndex = 8
        Me.btnForward.Text = "Далее"
        Me.btnForward.UseVisualStyleBackColor = True
        '
        'TimerElapsed
        '
        Me.TimerElapsed.Interval = 1000
        '
        'Testing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(957, 563)
        Me.Controls.Add(Me.btnForward)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnFindErrors)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.gbSteps)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Testing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Тестирование - BrainTransfer"
        Me.gbSteps.ResumeLayout(False)
        Me.gbQ8.ResumeLayout(False)
        Me.gbQ8.PerformLayout()
        Me.gbQ7.ResumeLayout(False)
        Me.gbQ7.PerformLayout()
        Me.gbQ6.ResumeLayout(False)
        Me.gbQ6.PerformLayout()
        Me.gbQ5.ResumeLayout(False)
        Me.gbQ5.PerformLayout()
        Me.gbQ4.ResumeLayout(False)
        Me.gbQ4.PerformLayout()
        Me.gbQ3.ResumeLayout(False)
        Me.gbQ3.PerformLayout()
        Me.gbQ2.ResumeLayout(False)
        Me.gbQ2.PerformLayout()
        Me.gbQ1.ResumeLayout(False)
        Me.gbQ1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbSteps As System.Windows.Forms.GroupBox
    Friend WithEvents gbQ2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblQ2 As System.Windows.Forms.Label
    Friend WithEvents txtA2 As System.Windows.Forms.TextBox
    Friend WithEvents gbQ1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblQ1 As System.Windows.Forms.Label
    Friend WithEvents txtA1 As System.Windows.Forms.TextBox
    Friend WithEvents gbQ8 As System.Windows.Forms.GroupBox
    Friend WithEvents lblQ8 As System.Windows.Forms.Label
    Friend WithEvents txtA8 As System.Windows.Forms.TextBox
    Friend WithEvents gbQ7 As System.Windows.Forms.GroupBox
    Friend WithEvents lblQ7 As System.Windows.Forms.Label
    Friend WithEvents txtA7 As System.Windows.Forms.TextBox
    Friend WithEvents gbQ6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblQ6 As System.Windows.Forms.Label
    Friend WithEvents txtA6 As System.Windows.Forms.TextBox
    Friend WithEvents gbQ5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblQ5 As System.Windows.Forms.Label
    Friend WithEvents txtA5 As System.Windows.Forms.TextBox
    Friend WithEvents gbQ4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblQ4 As System.Windows.Forms.Label
    Friend WithEvents txtA4 As System.Windows.Forms.TextBox
    Friend WithEvents gbQ3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblQ3 As System.Windows.Forms.Label
    Friend WithEvents txtA3 As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblElTime As System.Windows.Forms.Label
    Friend WithEvents lblThemeName As System.Windows.Forms.Label
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents lblTheme As System.Windows.Forms.Label
    Friend WithEvents lblElTimeText As System.Windows.Forms.Label
    Friend WithEvents lblRemTimeText As System.Windows.Forms.Label
    Friend WithEvents lblRemTime As System.Windows.Forms.Label
    Friend WithEvents lblAuthorName As System.Windows.Forms.Label
    Friend WithEvents lblAuthorText As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnFindErrors As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnForward As System.Windows.Forms.Button
    Friend WithEvents TimerElapsed As System.Windows.Forms.Timer
End Class
