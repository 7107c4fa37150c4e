Imports System.Data.OleDb

''' <summary>
''' Helpers that touch the database open their own connection from Параметры, all but
''' m_ДобавитьАукцион, which runs on the caller's open one.
''' </summary>
Module m_Functions

    ''' <summary>
    ''' Callers read the columns by position, so the SELECT's order, name then code, must stay. A
    ''' subject with no districts gives an empty table, or only the "Субъект" row when withSubject
    ''' is set.
    ''' </summary>
    Public Function m_ТаблицаЛесничеств(withSubject As Boolean) As DataTable
        'Лесничества выбранного субъекта: колонка 0 - наименование, колонка 1 - код
        '   withSubject - первой строкой добавить сам субъект (код "00")

        Dim dt As New DataTable

        ' The connection is never opened here; Fill opens and closes it.
        Using connBD = New OleDbConnection(String.Format(Параметры.strConnBD, Параметры.strBD))
            Dim cmd = New OleDbCommand("SELECT НаименованиеЛесничества, КодЛесничества FROM Словарь_Лесничеств " +
                                       "WHERE КодСубъектаРФ=? ORDER BY КодЛесничества;", connBD)
            cmd.Parameters.AddWithValue("КодСубъектаРФ", Параметры.codeSub)

            Using dataAdapter = New OleDbDataAdapter(cmd)
                dataAdapter.Fill(dt)
            End Using
        End Using

        If withSubject Then
            Dim rowSub As DataRow = dt.NewRow()
            rowSub(0) = "Субъект"
            rowSub(1) = "00"
            dt.Rows.InsertAt(rowSub, 0)
        End If

        Return dt
    End Function

    Public Sub m_ОбновлениеСписковСубЛеснTool(cmb As ToolStripComboBox, mode As String)
        'Список лесничеств субъекта на панели инструментов; SelectedItem(1) - код лесничества
        '   mode = "Аукционы" - первая строка "все" с кодом "*", вторая - субъект с кодом "00",
        '   иначе первая строка "все" с кодом "00"

        Dim dt As DataTable = m_ТаблицаЛесничеств(mode = "Аукционы")

        ' Inserted at 0 after the subject row was, so the "all" row ends up above it.
        Dim rowAll As DataRow = dt.NewRow()
        rowAll(0) = "Все лесничества"
        rowAll(1) = IIf(mode = "Аукционы", "*", "00")
        dt.Rows.InsertAt(rowAll, 0)

        ' No ValueMember is set, so the code is read from column 1 of the selected row.
        cmb.ComboBox.DisplayMember = "НаименованиеЛесничества"
        cmb.ComboBox.DataSource = dt
    End Sub

    ''' <summary>
    ''' CDate reads the text in the current culture; the invariant culture keeps "/" as the
    ''' separator whatever the culture is.
    ''' </summary>
    Public Function convertDate(strDate As String) As String
        'Дата из таблицы ("15.03.2020 0:00:00") в литерал даты Jet для текста SQL (#03/15/2020#)
        Return "#" & CDate(strDate).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "#"
    End Function

    ''' <summary>
    ''' Marks are bound by position, so these six must be the next marks in the text, after any SET
    ''' values; the WHERE may name other columns, as Лоты uses КодЛесничестваАук.
    ''' </summary>
    Public Sub m_КлючАукциона(cmd As OleDbCommand, aukYear As String, aukPer As String, aukSub As String,
                             aukLes As String, aukDate As Date, aukNum As String)
        'Параметры ключа аукциона в порядке: Год, Период, КодСубъектаРФ, КодЛесничества, Аукцион_Дата, Аукцион_Номер
        cmd.Parameters.AddWithValue("Год", aukYear)
        cmd.Parameters.AddWithValue("Период", aukPer)
        cmd.Parameters.AddWithValue("КодСубъектаРФ", aukSub)
        cmd.Parameters.AddWithValue("КодЛесничества", aukLes)
        cmd.Parameters.AddWithValue("Аукцион_Дата", aukDate)
        cmd.Parameters.AddWithValue("Аукцион_Номер", aukNum)
    End Sub

    ''' <summary>
    ''' connBD must already be open; a refused insert, such as a repeated key, throws to the caller.
    ''' </summary>
    Public Sub m_ДобавитьАукцион(connBD As OleDbConnection, aukYear As String, aukPer As String, aukSub As String,
                                aukLes As String, aukDate As Date, aukNum As String, lotList As String)
        'Новый аукцион с перечнем лотов lotList
        Dim cmd = New OleDbCommand("INSERT INTO Аукционы (Год, Период, КодСубъектаРФ, КодЛесничества, Аукцион_Дата, " +
                                   "Аукцион_Номер, ПереченьЛотов) VALUES (?, ?, ?, ?, ?, ?, ?);", connBD)
        m_КлючАукциона(cmd, aukYear, aukPer, aukSub, aukLes, aukDate, aukNum)
        cmd.Parameters.AddWithValue("ПереченьЛотов", lotList)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Reads the lot numbers in order and writes them back joined, e.g. lots 5, 1 and 2 give
    ''' "1,2,5"; an auction with no lots gets "". Fill opens the connection itself, so Open is
    ''' needed only before the UPDATE.
    ''' </summary>
    Public Sub m_ОбновитьПереченьЛотов(aukYear As String, aukPer As String, aukSub As String,
                                     aukLes As String, aukDate As Date, aukNum As String)
        'Перечень лотов аукциона - номера его лотов через ","

        Dim dt As New DataTable

        Using connBD = New OleDbConnection(String.Format(Параметры.strConnBD, Параметры.strBD))
            Dim cmd = New OleDbCommand("SELECT Лот_Номер FROM Лоты WHERE Год=? AND Период=? AND КодСубъектаРФ=? " +
                                       "AND КодЛесничестваАук=? AND Аукцион_Дата=? AND Аукцион_Номер=? ORDER BY Лот_Номер;", connBD)
            m_КлючАукциона(cmd, aukYear, aukPer, aukSub, aukLes, aukDate, aukNum)

            Using dataAdapter = New OleDbDataAdapter(cmd)
                dataAdapter.Fill(dt)
            End Using

            cmd = New OleDbCommand("UPDATE Аукционы SET ПереченьЛотов=? WHERE Год=? AND Период=? AND КодСубъектаРФ=? " +
                                   "AND КодЛесничества=? AND Аукцион_Дата=? AND Аукцион_Номер=?;", connBD)
            cmd.Parameters.AddWithValue("ПереченьЛотов", String.Join(",", From r As DataRow In dt.Rows Select CStr(r(0))))
            m_КлючАукциона(cmd, aukYear, aukPer, aukSub, aukLes, aukDate, aukNum)

            connBD.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function m_ОбъединениеАукционов(dtGrid As DataGridView) As String
        'Объединение отмеченных аукционов в один аукцион уровня субъекта (КодЛесничества = "00")
        'с теми же годом, периодом, датой и номером; лоты переходят к нему, прочие аукционы удаляются
        '   возвращает "" или по строке на каждый аукцион, который не удалось объединить

        Dim errMsg As String = ""

        ' A row counts as checked when its check cell holds a value that isn't False; an empty
        ' cell is Nothing and is skipped.
        Dim aukList = (From r_ As DataGridViewRow In dtGrid.Rows
                       Let chs = r_.Cells(nameColumnCheck).Value
                       Where chs IsNot Nothing AndAlso chs <> False
                       Select r_).ToList

        If aukList.Count = 0 Then Return ""

        ' The subject auction takes the year, period, subject, date and number of the first
        ' checked row.
        Dim aukYear As String = aukList(0).Cells("Год").Value.ToString
        Dim aukPer As String = aukList(0).Cells("Период").Value.ToString
        Dim aukSub As String = aukList(0).Cells("КодСубъектаРФ").Value.ToString
        Dim aukDate As Date = aukList(0).Cells("Аукцион_Дата").Value
        Dim aukNum As String = aukList(0).Cells("Аукцион_Номер").Value.ToString

        Using connBD = New OleDbConnection(String.Format(Параметры.strConnBD, Параметры.strBD))
            connBD.Open()

            'аукцион субъекта, если его ещё нет в базе
            Dim cmdSub = New OleDbCommand("SELECT COUNT(*) FROM Аукционы WHERE Год=? AND Период=? AND КодСубъектаРФ=? " +
                                          "AND КодЛесничества=? AND Аукцион_Дата=? AND Аукцион_Номер=?;", connBD)
            m_КлючАукциона(cmdSub, aukYear, aukPer, aukSub, "00", aukDate, aukNum)
            ' Only a count of 0 adds the auction; a refused insert ends the merge before any lot
            ' moves.
            If cmdSub.ExecuteScalar() = 0 Then
                Try
                    m_ДобавитьАукцион(connBD, aukYear, aukPer, aukSub, "00", aukDate, aukNum, "")
                Catch ex As Exception
                    Return "Аукцион субъекта № " & aukNum & ": " & ex.Message
                End Try
            End If

            For Each r_ In aukList
                Dim aukLes As String = r_.Cells("КодЛесничества").Value.ToString
                ' A checked subject auction is the target itself and is left as it is.
                If aukLes = "00" Then Continue For

                Try
                    'лоты переходят к аукциону субъекта, затем аукцион лесничества удаляется
                    For Each strQuery In {"UPDATE Лоты SET КодЛесничестваАук='00' WHERE Год=? AND Период=? AND КодСубъектаРФ=? " +
                                     "AND КодЛесничестваАук=? AND Аукцион_Дата=? AND Аукцион_Номер=?;",
                                     "DELETE FROM Аукционы WHERE Год=? AND Период=? AND КодСубъектаРФ=? " +
                                     "AND КодЛесничества=? AND Аукцион_Дата=? AND Аукцион_Номер=?;"}
                        ' Moving the lots first leaves none pointing at the deleted auction. Each
                        ' row's own year, period, subject and date pick its lots, with the number
                        ' taken from the first row.
                        Dim cmd = New OleDbCommand(strQuery, connBD)
                        m_КлючАукциона(cmd, r_.Cells("Год").Value.ToString, r_.Cells("Период").Value.ToString,
                                       r_.Cells("КодСубъектаРФ").Value.ToString, aukLes, r_.Cells("Аукцион_Дата").Value, aukNum)
                        cmd.ExecuteNonQuery()
                    Next
                Catch ex As Exception
                    ' A failure is noted with the district's name, and the loop goes on with the
                    ' next auction.
                    errMsg &= r_.Cells("НаименованиеЛесничества").Value.ToString & ", аукцион № " & aukNum & ": " & ex.Message & vbNewLine
                End Try
            Next
        End Using

        ' Rebuilt after the connection is closed, from every lot now under "00", including those
        ' the subject auction already had.
        m_ОбновитьПереченьЛотов(aukYear, aukPer, aukSub, "00", aukDate, aukNum)

        Return errMsg
    End Function

End Module
