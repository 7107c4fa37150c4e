<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmВводАукцион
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
        Me.lbl_Дата = New System.Windows.Forms.Label()
        Me.dtp_Дата = New System.Windows.Forms.DateTimePicker()
        Me.lbl_Номер = New System.Windows.Forms.Label()
        Me.txt_Номер = New System.Windows.Forms.TextBox()
        Me.lbl_Организатор = New System.Windows.Forms.Label()
        Me.cmb_Организатор = New System.Windows.Forms.ComboBox()
        Me.btn_Сохранить = New System.Windows.Forms.Button()
        Me.btn_Отмена = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_Дата
        '
        Me.lbl_Дата.AutoSize = True
        Me.lbl_Дата.Location = New System.Drawing.Point(20, 23)
        Me.lbl_Дата.Name = "lbl_Дата"
        Me.lbl_Дата.Size = New System.Drawing.Size(90, 13)
        Me.lbl_Дата.TabIndex = 0
        Me.lbl_Дата.Text = "Дата аукциона:"
        '
        'dtp_Дата
        '
        Me.dtp_Дата.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_Дата.Location = New System.Drawing.Point(170, 20)
        Me.dtp_Дата.Name = "dtp_Дата"
        Me.dtp_Дата.Size = New System.Drawing.Size(120, 20)
        Me.dtp_Дата.TabIndex = 1
        '
        'lbl_Номер
        '
        Me.lbl_Номер.AutoSize = True
        Me.lbl_Номер.Location = New System.Drawing.Point(20, 53)
        Me.lbl_Номер.Name = "lbl_Номер"
        Me.lbl_Номер.Size = New System.Drawing.Size(95, 13)
        Me.lbl_Номер.TabIndex = 2
        Me.lbl_Номер.Text = "Номер аукциона:"
        '
        'txt_Номер
        '
        Me.txt_Номер.Location = New System.Drawing.Point(170, 50)
        Me.txt_Номер.Name = "txt_Номер"
        Me.txt_Номер.Size = New System.Drawing.Size(120, 20)
        Me.txt_Номер.TabIndex = 3
        '
        'lbl_Организатор
        '
        Me.lbl_Организатор.AutoSize = True
        Me.lbl_Организатор.Location = New System.Drawing.Point(20, 83)
        Me.lbl_Организатор.Name = "lbl_Организатор"
        Me.lbl_Организатор.Size = New System.Drawing.Size(125, 13)
        Me.lbl_Организатор.TabIndex = 4
        Me.lbl_Организатор.Text = "Организатор аукциона:"
        '
        'cmb_Организатор
        '
        Me.cmb_Организатор.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Организатор.FormattingEnabled = True
        Me.cmb_Организатор.Location = New System.Drawing.Point(170, 80)
        Me.cmb_Организатор.Name = "cmb_Организатор"
        Me.cmb_Организатор.Size = New System.Drawing.Size(220, 21)
        Me.cmb_Организатор.TabIndex = 5
        '
        'btn_Сохранить
        '
        Me.btn_Сохранить.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_Сохранить.Location = New System.Drawing.Point(170, 120)
        Me.btn_Сохранить.Name = "btn_Сохранить"
        Me.btn_Сохранить.Size = New System.Drawing.Size(105, 30)
        Me.btn_Сохранить.TabIndex = 6
        Me.btn_Сохранить.Text = "Сохранить"
        Me.btn_Сохранить.UseVisualStyleBackColor = True
        '
        'btn_Отмена
        '
        Me.btn_Отмена.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Отмена.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_Отмена.Location = New System.Drawing.Point(285, 120)
        Me.btn_Отмена.Name = "btn_Отмена"
        Me.btn_Отмена.Size = New System.Drawing.Size(105, 30)
        Me.btn_Отмена.TabIndex = 7
        Me.btn_Отмена.Text = "Отмена"
        Me.btn_Отмена.UseVisualStyleBackColor = True
        '
        'frmВводАукцион
        '
        Me.AcceptButton = Me.btn_Сохранить
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Отмена
        Me.ClientSize = New System.Drawing.Size(410, 170)
        Me.Controls.Add(Me.lbl_Дата)
        Me.Controls.Add(Me.dtp_Дата)
        Me.Controls.Add(Me.lbl_Номер)
        Me.Controls.Add(Me.txt_Номер)
        Me.Controls.Add(Me.lbl_Организатор)
        Me.Controls.Add(Me.cmb_Организатор)
        Me.Controls.Add(Me.btn_Сохранить)
        Me.Controls.Add(Me.btn_Отмена)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmВводАукцион"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Аукцион"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Дата As System.Windows.Forms.Label
    Friend WithEvents dtp_Дата As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_Номер As System.Windows.Forms.Label
    Friend WithEvents txt_Номер As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Организатор As System.Windows.Forms.Label
    Friend WithEvents cmb_Организатор As System.Windows.Forms.ComboBox
    Friend WithEvents btn_Сохранить As System.Windows.Forms.Button
    Friend WithEvents btn_Отмена As System.Windows.Forms.Button
End Class
