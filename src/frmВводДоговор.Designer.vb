<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmВводДоговор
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
        Me.lbl_Лесничество = New System.Windows.Forms.Label()
        Me.cmb_Лесничество = New System.Windows.Forms.ComboBox()
        Me.lbl_Количество = New System.Windows.Forms.Label()
        Me.txt_Количество = New System.Windows.Forms.TextBox()
        Me.lbl_Площадь = New System.Windows.Forms.Label()
        Me.txt_Площадь = New System.Windows.Forms.TextBox()
        Me.lbl_Объём = New System.Windows.Forms.Label()
        Me.txt_Объём = New System.Windows.Forms.TextBox()
        Me.lbl_ОбъёмДров = New System.Windows.Forms.Label()
        Me.txt_ОбъёмДров = New System.Windows.Forms.TextBox()
        Me.lbl_ПлатаДоговор = New System.Windows.Forms.Label()
        Me.txt_ПлатаДоговор = New System.Windows.Forms.TextBox()
        Me.lbl_ПлатаСтавка = New System.Windows.Forms.Label()
        Me.txt_ПлатаСтавка = New System.Windows.Forms.TextBox()
        Me.btn_Сохранить = New System.Windows.Forms.Button()
        Me.btn_Отмена = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_Лесничество
        '
        Me.lbl_Лесничество.AutoSize = True
        Me.lbl_Лесничество.Location = New System.Drawing.Point(20, 23)
        Me.lbl_Лесничество.Name = "lbl_Лесничество"
        Me.lbl_Лесничество.TabIndex = 0
        Me.lbl_Лесничество.Text = "Лесничество:"
        '
        'cmb_Лесничество
        '
        Me.cmb_Лесничество.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Лесничество.Location = New System.Drawing.Point(320, 20)
        Me.cmb_Лесничество.Name = "cmb_Лесничество"
        Me.cmb_Лесничество.Size = New System.Drawing.Size(220, 20)
        Me.cmb_Лесничество.TabIndex = 1
        '
        'lbl_Количество
        '
        Me.lbl_Количество.AutoSize = True
        Me.lbl_Количество.Location = New System.Drawing.Point(20, 53)
        Me.lbl_Количество.Name = "lbl_Количество"
        Me.lbl_Количество.TabIndex = 2
        Me.lbl_Количество.Text = "Количество договоров (шт):"
        '
        'txt_Количество
        '
        Me.txt_Количество.Location = New System.Drawing.Point(320, 50)
        Me.txt_Количество.Name = "txt_Количество"
        Me.txt_Количество.Size = New System.Drawing.Size(120, 20)
        Me.txt_Количество.TabIndex = 3
        '
        'lbl_Площадь
        '
        Me.lbl_Площадь.AutoSize = True
        Me.lbl_Площадь.Location = New System.Drawing.Point(20, 83)
        Me.lbl_Площадь.Name = "lbl_Площадь"
        Me.lbl_Площадь.TabIndex = 4
        Me.lbl_Площадь.Text = "Площадь (га):"
        '
        'txt_Площадь
        '
        Me.txt_Площадь.Location = New System.Drawing.Point(320, 80)
        Me.txt_Площадь.Name = "txt_Площадь"
        Me.txt_Площадь.Size = New System.Drawing.Size(120, 20)
        Me.txt_Площадь.TabIndex = 5
        '
        'lbl_Объём
        '
        Me.lbl_Объём.AutoSize = True
        Me.lbl_Объём.Location = New System.Drawing.Point(20, 113)
        Me.lbl_Объём.Name = "lbl_Объём"
        Me.lbl_Объём.TabIndex = 6
        Me.lbl_Объём.Text = "Вырубаемый объём деловой древесины (куб. м):"
        '
        'txt_Объём
        '
        Me.txt_Объём.Location = New System.Drawing.Point(320, 110)
        Me.txt_Объём.Name = "txt_Объём"
        Me.txt_Объём.Size = New System.Drawing.Size(120, 20)
        Me.txt_Объём.TabIndex = 7
        '
        'lbl_ОбъёмДров
        '
        Me.lbl_ОбъёмДров.AutoSize = True
        Me.lbl_ОбъёмДров.Location = New System.Drawing.Point(20, 143)
        Me.lbl_ОбъёмДров.Name = "lbl_ОбъёмДров"
        Me.lbl_ОбъёмДров.TabIndex = 8
        Me.lbl_ОбъёмДров.Text = "Вырубаемый объём дровяной древесины (куб. м):"
        '
        'txt_ОбъёмДров
        '
        Me.txt_ОбъёмДров.Location = New System.Drawing.Point(320, 140)
        Me.txt_ОбъёмДров.Name = "txt_ОбъёмДров"
        Me.txt_ОбъёмДров.Size = New System.Drawing.Size(120, 20)
        Me.txt_ОбъёмДров.TabIndex = 9
        '
        'lbl_ПлатаДоговор
        '
        Me.lbl_ПлатаДоговор.AutoSize = True
        Me.lbl_ПлатаДоговор.Location = New System.Drawing.Point(20, 173)
        Me.lbl_ПлатаДоговор.Name = "lbl_ПлатаДоговор"
        Me.lbl_ПлатаДоговор.TabIndex = 10
        Me.lbl_ПлатаДоговор.Text = "Плата по договорам для собств. нужд (тыс. руб):"
        '
        'txt_ПлатаДоговор
        '
        Me.txt_ПлатаДоговор.Location = New System.Drawing.Point(320, 170)
        Me.txt_ПлатаДоговор.Name = "txt_ПлатаДоговор"
        Me.txt_ПлатаДоговор.Size = New System.Drawing.Size(120, 20)
        Me.txt_ПлатаДоговор.TabIndex = 11
        '
        'lbl_ПлатаСтавка
        '
        Me.lbl_ПлатаСтавка.AutoSize = True
        Me.lbl_ПлатаСтавка.Location = New System.Drawing.Point(20, 203)
        Me.lbl_ПлатаСтавка.Name = "lbl_ПлатаСтавка"
        Me.lbl_ПлатаСтавка.TabIndex = 12
        Me.lbl_ПлатаСтавка.Text = "Плата по договорам по ставкам (1) (тыс. руб):"
        '
        'txt_ПлатаСтавка
        '
        Me.txt_ПлатаСтавка.Location = New System.Drawing.Point(320, 200)
        Me.txt_ПлатаСтавка.Name = "txt_ПлатаСтавка"
        Me.txt_ПлатаСтавка.Size = New System.Drawing.Size(120, 20)
        Me.txt_ПлатаСтавка.TabIndex = 13
        '
        'btn_Сохранить
        '
        Me.btn_Сохранить.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_Сохранить.Location = New System.Drawing.Point(320, 240)
        Me.btn_Сохранить.Name = "btn_Сохранить"
        Me.btn_Сохранить.Size = New System.Drawing.Size(105, 30)
        Me.btn_Сохранить.TabIndex = 14
        Me.btn_Сохранить.Text = "Сохранить"
        Me.btn_Сохранить.UseVisualStyleBackColor = True
        '
        'btn_Отмена
        '
        Me.btn_Отмена.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Отмена.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_Отмена.Location = New System.Drawing.Point(435, 240)
        Me.btn_Отмена.Name = "btn_Отмена"
        Me.btn_Отмена.Size = New System.Drawing.Size(105, 30)
        Me.btn_Отмена.TabIndex = 15
        Me.btn_Отмена.Text = "Отмена"
        Me.btn_Отмена.UseVisualStyleBackColor = True
        '
        'frmВводДоговор
        '
        Me.AcceptButton = Me.btn_Сохранить
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Отмена
        Me.ClientSize = New System.Drawing.Size(560, 290)
        Me.Controls.Add(Me.lbl_Лесничество)
        Me.Controls.Add(Me.cmb_Лесничество)
        Me.Controls.Add(Me.lbl_Количество)
        Me.Controls.Add(Me.txt_Количество)
        Me.Controls.Add(Me.lbl_Площадь)
        Me.Controls.Add(Me.txt_Площадь)
        Me.Controls.Add(Me.lbl_Объём)
        Me.Controls.Add(Me.txt_Объём)
        Me.Controls.Add(Me.lbl_ОбъёмДров)
        Me.Controls.Add(Me.txt_ОбъёмДров)
        Me.Controls.Add(Me.lbl_ПлатаДоговор)
        Me.Controls.Add(Me.txt_ПлатаДоговор)
        Me.Controls.Add(Me.lbl_ПлатаСтавка)
        Me.Controls.Add(Me.txt_ПлатаСтавка)
        Me.Controls.Add(Me.btn_Сохранить)
        Me.Controls.Add(Me.btn_Отмена)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmВводДоговор"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Договоры для собственных нужд"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Лесничество As System.Windows.Forms.Label
    Friend WithEvents cmb_Лесничество As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Количество As System.Windows.Forms.Label
    Friend WithEvents txt_Количество As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Площадь As System.Windows.Forms.Label
    Friend WithEvents txt_Площадь As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Объём As System.Windows.Forms.Label
    Friend WithEvents txt_Объём As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ОбъёмДров As System.Windows.Forms.Label
    Friend WithEvents txt_ОбъёмДров As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ПлатаДоговор As System.Windows.Forms.Label
    Friend WithEvents txt_ПлатаДоговор As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ПлатаСтавка As System.Windows.Forms.Label
    Friend WithEvents txt_ПлатаСтавка As System.Windows.Forms.TextBox
    Friend WithEvents btn_Сохранить As System.Windows.Forms.Button
    Friend WithEvents btn_Отмена As System.Windows.Forms.Button
End Class
