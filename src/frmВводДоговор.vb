Imports System.Data.OleDb

''' <summary>
''' One district's own-needs contract data for a period: a row of Аукционы under the date 1/1/2008
''' and one row of Лоты under it. Mode "new" enters it for codePeriod, "edit" changes the values.
''' </summary>
Public Class frmВводДоговор
    ''' <summary>
    ''' Only "edit" loads the values below into the boxes and saves with an UPDATE; any other value
    ''' enters new data with two INSERTs.
    ''' </summary>
    Public mode As String = ""
    'значения изменяемой строки (mode = "edit")
    Public aukLes As String = ""
    ''' <summary>
    ''' The values arrive as text and are shown as they stand; Save checks and converts what the
    ''' boxes hold, not these fields.
    ''' </summary>
    Public dogCount As String = ""
    Public dogSqrl As String = ""
    Public dogVol1 As String = ""
    Public dogVol2 As String = ""
    Public dogFee1 As String = ""
    Public dogFee2 As String = ""
    ''' <summary>
    ''' Read in edit mode only; in new mode Load replaces it with Параметры.codePeriod, so a period
    ''' set by the caller is not used.
    ''' </summary>
    Public aukPer As String = ""
    ''' <summary>
    ''' Must be set before the form closes, since FormClosed calls BeginInvoke on it after both Save
    ''' and Cancel.
    ''' </summary>
    Public parent_ As frmАукционы

    'дата и номера, под которыми хранятся данные о договорах для собственных нужд
    Private ReadOnly dogDate As New Date(2008, 1, 1)
    ''' <summary>
    ''' dogLot goes in twice: as the integer Лот_Номер of the single lot and, through CStr, as the
    ''' text "0" of the auction's ПереченьЛотов, so that list names the lot.
    ''' </summary>
    Private Const dogNum As String = "0"
    Private Const dogLot As Integer = 0

    Private Sub frmВводДоговор_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmb_Лесничество.DisplayMember = "НаименованиеЛесничества"
        cmb_Лесничество.ValueMember = "КодЛесничества"
        cmb_Лесничество.DataSource = m_Functions.m_ТаблицаЛесничеств(False)

        If mode = "edit" Then
            Text = "Правка данных о договорах для собственных нужд"
            cmb_Лесничество.SelectedValue = aukLes
            ' The district is part of the key the UPDATE matches on, so it stays fixed while
            ' editing.
            cmb_Лесничество.Enabled = False
            txt_Количество.Text = dogCount
            txt_Площадь.Text = dogSqrl
            txt_Объём.Text = dogVol1
            txt_ОбъёмДров.Text = dogVol2
            txt_ПлатаДоговор.Text = dogFee1
            txt_ПлатаСтавка.Text = dogFee2
        Else
            Text = "Новые данные о договорах для собственных нужд"
            aukPer = Параметры.codePeriod
            cmb_Лесничество.SelectedValue = Параметры.codeLes
        End If
    End Sub

    Private Sub btn_Сохранить_Click(sender As Object, e As EventArgs) Handles btn_Сохранить.Click
        ' Every box must pass before anything is written, and the first failing one gets the
        ' focus. A count too large for Integer still passes IsNumeric, fails in CInt inside the
        ' Try below, and the error is shown with the form left open.
        For Each txt In {txt_Количество, txt_Площадь, txt_Объём, txt_ОбъёмДров, txt_ПлатаДоговор, txt_ПлатаСтавка}
            If Not IsNumeric(txt.Text) Then
                MsgBox("Введенное значение не соответствует типу поля!" & vbNewLine & vbNewLine & "Введите правильное значение.",
                       MsgBoxStyle.Exclamation, Title:="Ошибка ввода")
                txt.Focus()
                Exit Sub
            End If
        Next

        ' Nothing when the subject has no districts and the list is empty.
        If cmb_Лесничество.SelectedValue Is Nothing Then
            MsgBox("Выберите лесничество!", MsgBoxStyle.Exclamation, "Ошибки")
            Exit Sub
        End If
        Dim dogLes As String = cmb_Лесничество.SelectedValue.ToString

        Using connBD = New OleDbConnection(String.Format(Параметры.strConnBD, Параметры.strBD))
            Try
                connBD.Open()

                If mode = "edit" Then
                    ' The six values bind to the SET marks first and the five key values to WHERE
                    ' after them, as marks are bound by position. With no number in WHERE, every
                    ' Лоты row under this district, period and the fixed date is changed.
                    Dim cmd = New OleDbCommand("UPDATE Лоты SET Договор_Количество=?, Площадь_га=?, Объём=?, Объём_дровяной=?, " +
                                           "Плата_договор=?, Плата_ставка=? WHERE Год=? AND Период=? AND КодСубъектаРФ=? " +
                                           "AND КодЛесничестваАук=? AND Аукцион_Дата=?;", connBD)
                    m_ЗначенияДоговоров(cmd)
                    cmd.Parameters.AddWithValue("Год", Параметры.codeYear)
                    cmd.Parameters.AddWithValue("Период", aukPer)
                    cmd.Parameters.AddWithValue("КодСубъектаРФ", Параметры.codeSub)
                    cmd.Parameters.AddWithValue("КодЛесничестваАук", dogLes)
                    cmd.Parameters.AddWithValue("Аукцион_Дата", dogDate)
                    cmd.ExecuteNonQuery()
                Else
                    ' A second entry for the district and period is refused by the key of Аукционы.
                    m_Functions.m_ДобавитьАукцион(connBD, Параметры.codeYear, aukPer, Параметры.codeSub, dogLes, dogDate, dogNum, CStr(dogLot))

                    ' The auction row above goes in first, as this row refers to it; if it is
                    ' refused, the Catch skips this insert. The six key values fill the first six
                    ' columns, the district standing for КодЛесничестваАук, then come the lot
                    ' number, the same district as the lot's own, and the six values.
                    Dim cmd = New OleDbCommand("INSERT INTO Лоты (Год, Период, КодСубъектаРФ, КодЛесничестваАук, Аукцион_Дата, " +
                                           "Аукцион_Номер, Лот_Номер, КодЛесничества, Договор_Количество, Площадь_га, Объём, " +
                                           "Объём_дровяной, Плата_договор, Плата_ставка) " +
                                           "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?);", connBD)
                    m_Functions.m_КлючАукциона(cmd, Параметры.codeYear, aukPer, Параметры.codeSub, dogLes, dogDate, dogNum)
                    cmd.Parameters.AddWithValue("Лот_Номер", dogLot)
                    cmd.Parameters.AddWithValue("КодЛесничества", dogLes)
                    m_ЗначенияДоговоров(cmd)
                    cmd.ExecuteNonQuery()
                End If
            Catch ex As Exception
                ' Any failure, database or conversion, is shown and the form stays open with its
                ' input.
                MsgBox(ex.Message, vbOKOnly Or vbExclamation, "Ошибки")
                Exit Sub
            End Try
        End Using

        Close()
    End Sub

    ''' <summary>
    ''' Adds the six values as the next six marks, so callers call it exactly where those columns
    ''' come in their text. CInt and CDec read the text in the current culture, as IsNumeric did.
    ''' </summary>
    Private Sub m_ЗначенияДоговоров(cmd As OleDbCommand)
        'Шесть значений формы в порядке колонок Лоты: количество, площадь, объёмы, плата
        cmd.Parameters.AddWithValue("Договор_Количество", CInt(txt_Количество.Text))
        cmd.Parameters.AddWithValue("Площадь_га", CDec(txt_Площадь.Text))
        cmd.Parameters.AddWithValue("Объём", CDec(txt_Объём.Text))
        cmd.Parameters.AddWithValue("Объём_дровяной", CDec(txt_ОбъёмДров.Text))
        cmd.Parameters.AddWithValue("Плата_договор", CDec(txt_ПлатаДоговор.Text))
        cmd.Parameters.AddWithValue("Плата_ставка", CDec(txt_ПлатаСтавка.Text))
    End Sub

    Private Sub btn_Отмена_Click(sender As Object, e As EventArgs) Handles btn_Отмена.Click
        Close()
    End Sub

    ''' <summary>
    ''' Runs after Save and after Cancel alike, so the list is reloaded and shown again either way.
    ''' </summary>
    Private Sub frmВводДоговор_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' The list is reloaded once the grid click that may have opened this form is over.
        parent_.BeginInvoke(Sub()
                                parent_.m_ДаннВТаблицу()
                                parent_.m_Фильтры()
                                parent_.Show()
                            End Sub)
    End Sub

End Class
