Imports System.Data.OleDb

''' <summary>
''' Enters a new auction (mode "new") or changes the organiser, date and number of one (mode "edit"),
''' then reloads the list in parent_ and selects the saved auction there.
''' </summary>
Public Class frmВводАукцион
    Public mode As String = ""
    'ключ изменяемого аукциона (mode = "edit"); aukDate - текст даты из таблицы
    Public aukDate As String = ""
    Public aukNum As String = ""
    Public aukLes As String = ""
    Public aukPer As String = ""
    Public parent_ As frmАукционы

    Private Sub frmВводАукцион_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmb_Организатор.DisplayMember = "НаименованиеЛесничества"
        cmb_Организатор.ValueMember = "КодЛесничества"
        cmb_Организатор.DataSource = m_Functions.m_ТаблицаЛесничеств(True)

        If mode = "edit" Then
            Text = "Правка аукциона"
            dtp_Дата.Value = CDate(aukDate)
            txt_Номер.Text = aukNum
            cmb_Организатор.SelectedValue = aukLes
        Else
            Text = "Новый аукцион"
            cmb_Организатор.SelectedValue = Параметры.codeLes
        End If
    End Sub

    Private Sub btn_Сохранить_Click(sender As Object, e As EventArgs) Handles btn_Сохранить.Click
        Dim newNum As String = txt_Номер.Text.Trim
        Dim newDate As Date = dtp_Дата.Value.Date

        ' The list finds a row by its date and number, so both are needed.
        If newNum = "" Or cmb_Организатор.SelectedValue Is Nothing Then
            MsgBox("Введите номер аукциона и выберите организатора!", MsgBoxStyle.Exclamation, "Ошибки")
            Exit Sub
        End If

        Dim newLes As String = cmb_Организатор.SelectedValue.ToString

        Using connBD = New OleDbConnection(String.Format(Параметры.strConnBD, Параметры.strBD))
            Try
                connBD.Open()

                If mode = "edit" Then
                    ' The lots follow the auction through the relation between the tables.
                    Dim cmd = New OleDbCommand("UPDATE Аукционы SET КодЛесничества=?, Аукцион_Дата=?, Аукцион_Номер=? " +
                                           "WHERE Год=? AND Период=? AND КодСубъектаРФ=? AND КодЛесничества=? " +
                                           "AND Аукцион_Дата=? AND Аукцион_Номер=?;", connBD)
                    cmd.Parameters.AddWithValue("КодЛесничества", newLes)
                    cmd.Parameters.AddWithValue("Аукцион_Дата", newDate)
                    cmd.Parameters.AddWithValue("Аукцион_Номер", newNum)
                    m_Functions.m_КлючАукциона(cmd, Параметры.codeYear, aukPer, Параметры.codeSub, aukLes, CDate(aukDate), aukNum)
                    cmd.ExecuteNonQuery()
                Else
                    m_Functions.m_ДобавитьАукцион(connBD, Параметры.codeYear, Параметры.codePeriod, Параметры.codeSub, newLes, newDate, newNum, "")
                End If
            Catch ex As Exception
                MsgBox(ex.Message, vbOKOnly Or vbExclamation, "Ошибки")
                Exit Sub
            End Try
        End Using

        ' The list is reloaded once the grid click that may have opened this dialog is over.
        parent_.BeginInvoke(Sub()
                                parent_.m_ДаннВТаблицу()
                                parent_.m_Фильтры()
                                parent_.m_найтиИндекс(newNum, newDate.ToString, newLes)
                            End Sub)

        Close()
    End Sub

    Private Sub btn_Отмена_Click(sender As Object, e As EventArgs) Handles btn_Отмена.Click
        Close()
    End Sub

End Class
