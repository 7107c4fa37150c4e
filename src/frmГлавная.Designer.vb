<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmГлавная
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
        Me.lbl_Субъект = New System.Windows.Forms.Label()
        Me.txt_КодСубъекта = New System.Windows.Forms.TextBox()
        Me.lbl_Лесничество = New System.Windows.Forms.Label()
        Me.txt_КодЛесничества = New System.Windows.Forms.TextBox()
        Me.lbl_Год = New System.Windows.Forms.Label()
        Me.txt_Год = New System.Windows.Forms.TextBox()
        Me.lbl_Период = New System.Windows.Forms.Label()
        Me.cmb_Период = New System.Windows.Forms.ComboBox()
        Me.btn_Аукционы = New System.Windows.Forms.Button()
        Me.btn_Договоры = New System.Windows.Forms.Button()
        Me.lbl_Организация = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl_Субъект
        '
        Me.lbl_Субъект.AutoSize = True
        Me.lbl_Субъект.Location = New System.Drawing.Point(20, 23)
        Me.lbl_Субъект.Name = "lbl_Субъект"
        Me.lbl_Субъект.Size = New System.Drawing.Size(120, 13)
        Me.lbl_Субъект.TabIndex = 0
        Me.lbl_Субъект.Text = "Код субъекта РФ:"
        '
        'txt_КодСубъекта
        '
        Me.txt_КодСубъекта.Location = New System.Drawing.Point(260, 20)
        Me.txt_КодСубъекта.MaxLength = 2
        Me.txt_КодСубъекта.Name = "txt_КодСубъекта"
        Me.txt_КодСубъекта.Size = New System.Drawing.Size(60, 20)
        Me.txt_КодСубъекта.TabIndex = 1
        '
        'lbl_Лесничество
        '
        Me.lbl_Лесничество.AutoSize = True
        Me.lbl_Лесничество.Location = New System.Drawing.Point(20, 53)
        Me.lbl_Лесничество.Name = "lbl_Лесничество"
        Me.lbl_Лесничество.Size = New System.Drawing.Size(230, 13)
        Me.lbl_Лесничество.TabIndex = 2
        Me.lbl_Лесничество.Text = "Код лесничества (00 - уровень субъекта):"
        '
        'txt_КодЛесничества
        '
        Me.txt_КодЛесничества.Location = New System.Drawing.Point(260, 50)
        Me.txt_КодЛесничества.MaxLength = 2
        Me.txt_КодЛесничества.Name = "txt_КодЛесничества"
        Me.txt_КодЛесничества.Size = New System.Drawing.Size(60, 20)
        Me.txt_КодЛесничества.TabIndex = 3
        Me.txt_КодЛесничества.Text = "00"
        '
        'lbl_Год
        '
        Me.lbl_Год.AutoSize = True
        Me.lbl_Год.Location = New System.Drawing.Point(20, 83)
        Me.lbl_Год.Name = "lbl_Год"
        Me.lbl_Год.Size = New System.Drawing.Size(30, 13)
        Me.lbl_Год.TabIndex = 4
        Me.lbl_Год.Text = "Год:"
        '
        'txt_Год
        '
        Me.txt_Год.Location = New System.Drawing.Point(260, 80)
        Me.txt_Год.MaxLength = 4
        Me.txt_Год.Name = "txt_Год"
        Me.txt_Год.Size = New System.Drawing.Size(60, 20)
        Me.txt_Год.TabIndex = 5
        '
        'lbl_Период
        '
        Me.lbl_Период.AutoSize = True
        Me.lbl_Период.Location = New System.Drawing.Point(20, 113)
        Me.lbl_Период.Name = "lbl_Период"
        Me.lbl_Период.Size = New System.Drawing.Size(48, 13)
        Me.lbl_Период.TabIndex = 6
        Me.lbl_Период.Text = "Период:"
        '
        'cmb_Период
        '
        Me.cmb_Период.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Период.FormattingEnabled = True
        Me.cmb_Период.Items.AddRange(New Object() {"1", "2"})
        Me.cmb_Период.Location = New System.Drawing.Point(260, 110)
        Me.cmb_Период.Name = "cmb_Период"
        Me.cmb_Период.Size = New System.Drawing.Size(60, 21)
        Me.cmb_Период.TabIndex = 7
        '
        'btn_Аукционы
        '
        Me.btn_Аукционы.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_Аукционы.ForeColor = System.Drawing.Color.Maroon
        Me.btn_Аукционы.Location = New System.Drawing.Point(20, 150)
        Me.btn_Аукционы.Name = "btn_Аукционы"
        Me.btn_Аукционы.Size = New System.Drawing.Size(400, 33)
        Me.btn_Аукционы.TabIndex = 8
        Me.btn_Аукционы.Text = "Аукционы"
        Me.btn_Аукционы.UseVisualStyleBackColor = True
        '
        'btn_Договоры
        '
        Me.btn_Договоры.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_Договоры.ForeColor = System.Drawing.Color.Maroon
        Me.btn_Договоры.Location = New System.Drawing.Point(20, 190)
        Me.btn_Договоры.Name = "btn_Договоры"
        Me.btn_Договоры.Size = New System.Drawing.Size(400, 33)
        Me.btn_Договоры.TabIndex = 9
        Me.btn_Договоры.Text = "Договоры для собственных нужд"
        Me.btn_Договоры.UseVisualStyleBackColor = True
        '
        'lbl_Организация
        '
        Me.lbl_Организация.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_Организация.Location = New System.Drawing.Point(20, 240)
        Me.lbl_Организация.Name = "lbl_Организация"
        Me.lbl_Организация.Size = New System.Drawing.Size(400, 50)
        Me.lbl_Организация.TabIndex = 10
        '
        'frmГлавная
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 300)
        Me.Controls.Add(Me.lbl_Субъект)
        Me.Controls.Add(Me.txt_КодСубъекта)
        Me.Controls.Add(Me.lbl_Лесничество)
        Me.Controls.Add(Me.txt_КодЛесничества)
        Me.Controls.Add(Me.lbl_Год)
        Me.Controls.Add(Me.txt_Год)
        Me.Controls.Add(Me.lbl_Период)
        Me.Controls.Add(Me.cmb_Период)
        Me.Controls.Add(Me.btn_Аукционы)
        Me.Controls.Add(Me.btn_Договоры)
        Me.Controls.Add(Me.lbl_Организация)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmГлавная"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Субъект As System.Windows.Forms.Label
    Friend WithEvents txt_КодСубъекта As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Лесничество As System.Windows.Forms.Label
    Friend WithEvents txt_КодЛесничества As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Год As System.Windows.Forms.Label
    Friend WithEvents txt_Год As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Период As System.Windows.Forms.Label
    Friend WithEvents cmb_Период As System.Windows.Forms.ComboBox
    Friend WithEvents btn_Аукционы As System.Windows.Forms.Button
    Friend WithEvents btn_Договоры As System.Windows.Forms.Button
    Friend WithEvents lbl_Организация As System.Windows.Forms.Label
End Class
