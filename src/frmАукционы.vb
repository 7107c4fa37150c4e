' Shows either auctions (modeCont "1") or records of sale contracts for own needs (any other
' value, in practice "2") in one grid, read from an OLE DB database into the shared dataset table
' "Аукционы" and bound through bsGrid. Load and every change that alters data (delete, merge) run
' m_ДаннВТаблицу to rebuild the table and grid columns, and then m_Фильтры to reapply the forestry
' filter on the new binding source. Grid buttons, double-clicks and toolbar buttons open child
' entry forms that receive Me as parent_, either modally or while this form is hidden. At subject
' level in auction mode a check column lets the user mark auctions with the same date and number
' and merge them through m_Functions. Closing the form drops the dataset table and shows the main
' form again.
Imports System.Data.OleDb

Public Class frmАукционы
    Dim modeForm_ As Integer
    Public Property modeForm As Integer
        Get
            Return modeForm_
        End Get
        Set(ByVal value As Integer)
            modeForm_ = value
        End Set
    End Property
    ''' <summary>
    ''' Mode switch read throughout as a string: "1" picks the auctions query, headers and the Лоты
    ''' button; IIf choices send any other value to the contract branch, while the explicit "2"
    ''' checks cover only that exact value.
    ''' </summary>
    Public modeCont As String = ""

    Private bsCountry As BindingSource
    ''' <summary>
    ''' Rebuilt on each reload, so its Filter is lost then; m_Фильтры sets it, and DataError writes
    ''' through it by grid row index because the grid is bound to this source.
    ''' </summary>
    Private bsGrid As BindingSource

    Private inValidationRow As System.Windows.Forms.DataGridViewRow = Nothing

    Private dataAdapter As New OleDbDataAdapter
    Private dataAdapter_ As New OleDbDataAdapter
    Private cmbuilder As New OleDbCommandBuilder

    Private list_Columns_Fix As List(Of String)

    Private strQueryMain As String = ""

    ''' <summary>
    ''' Hides the main form first; any failure below discards this form and shows the main form
    ''' again, so the user is never left with neither window.
    ''' </summary>
    Private Sub frmАукционы_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        frmГлавная.Visible = False
        Cursor = Cursors.WaitCursor
        Try
            Text = Параметры.appProject + Параметры.Version + " - " + CStr(IIf(modeCont = "1", "Аукционы", "Данные о договорах купли-продажи для собственных нужд"))

            If modeCont = "1" Then
                ToolStripButton_Dog.Visible = False
                lbl_Info.Text = "Чтобы редактировать лоты аукциона, просто дважды щелкните по записи"
            Else
                ToolStripButton_Add.Visible = False
                lbl_Info.Text = "Для редактирования данных, просто дважды щелкните по записи"
            End If

            lblCaption.Text = CStr(IIf(modeCont = "1", "Аукционы", "Данные о договорах купли-продажи для собственных нужд"))

            ' m_ДаннВТаблицу has already shown its own message on failure; the throw routes to the
            ' catch so the form is disposed rather than left half-built.
            If Not m_ДаннВТаблицу() Then
                Throw New MyException("Ошибки в данных! Попробуйте очистить бд и снова ввести информацию")
            End If

            Label7.Visible = modeCont = "2"

            'настраиваем Панель "Фильтры"
            m_Functions.m_ОбновлениеСписковСубЛеснTool(cmb_Лесничество, IIf(modeCont = "1", "Аукционы", ""))
        Catch ex As Exception
            ' The form is discarded before the message, and the main form hidden at the start is
            ' shown again after it.
            Dispose()

            MsgBox(ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, Title:="Ошибка")

            frmГлавная.Show()
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub btn_Закрыть_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the global reference to this form, shows the main form and drops the shared table, so
    ''' no stale rows remain in Параметры.ds after closing.
    ''' </summary>
    Private Sub frmАукционы_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        GlobalVariables.frmAuk_ = Nothing

        frmГлавная.Show()
        If Параметры.ds.Tables.Contains("Аукционы") Then
            Параметры.ds.Tables.Remove("Аукционы")
        End If
    End Sub

    ''' <summary>
    ''' Fills ds "Аукционы" from one of two queries, rebinds the grid, appends button columns, hides
    ''' key columns and sets headers by position; returns False after showing a message on any
    ''' error, leaving the grid as far as it got.
    ''' </summary>
    Function m_ДаннВТаблицу() As Boolean
        'Процедура вставики данных в таблицу

        Dim pathBD As String

        Dim strQuery As String

        ' Auction query: auctions joined to the forestry dictionary for codes other than '00',
        ' plus subject-level auctions ('00') with a literal name; UNION also drops duplicate rows.
        ' Rows dated #1/1/2008# are excluded here and are the only ones the contract query keeps,
        ' so one table holds both kinds. The period condition is added only when codePeriod is
        ' "1", giving " AND Период='1'"; for any other period every period is listed.
        strQuery = "SELECT * FROM (" +
                                   "SELECT Dog.Год, Dog.Период, Dog.КодСубъектаРФ, Dog.КодЛесничества, " +
                                   "Sl.НаименованиеЛесничества, Dog.Аукцион_Дата, Dog.Аукцион_Номер, " +
                                   "Dog.ПереченьЛотов " +
                                         "FROM Словарь_Лесничеств As Sl INNER JOIN Аукционы As Dog " +
                                         "ON (Dog.КодЛесничества = Sl.КодЛесничества) AND (Sl.КодСубъектаРФ = Dog.КодСубъектаРФ) " +
                                         "WHERE Dog.КодЛесничества <> '00' " +
                                         "UNION " +
                       "SELECT Dog.Год, Dog.Период, Dog.КодСубъектаРФ, Dog.КодЛесничества, 'Cубъект' As НаименованиеЛесничества, " +
                                   "Dog.Аукцион_Дата, Dog.Аукцион_Номер, Dog.ПереченьЛотов " +
                                         "FROM Аукционы As Dog  " +
                                         "WHERE Dog.КодЛесничества = '00') " +
                                     " AS D" + " WHERE D.Аукцион_Дата<>#1/1/2008#" &
                                                IIf(Параметры.codePeriod = "1", " AND Период='" & Параметры.codePeriod & "'", "") &
                                     " ORDER BY D.Аукцион_Дата, D.Аукцион_Номер, D.НаименованиеЛесничества;"

        ' Contract query: lots joined to their auction on six key fields and to the dictionary
        ' through КодЛесничестваАук; its 15 columns, in this order, are what listColumnHeaders2
        ' maps onto.
        Dim strQuery_ As String = "SELECT Lt.Год, Lt.Период, Lt.КодСубъектаРФ, Lt.КодЛесничестваАук, " +
        "Sl.НаименованиеЛесничества, " +
        "Lt.Аукцион_Дата, Lt.Аукцион_Номер, Lt.Лот_Номер, Lt.КодЛесничества, " +
        "Lt.Договор_Количество, Lt.Площадь_га, Lt.Объём, Lt.Объём_дровяной, " +
        "Lt.Плата_договор, Lt.Плата_ставка " +
        "FROM Аукционы AS Au INNER JOIN (Словарь_Лесничеств AS Sl INNER JOIN Лоты AS Lt " +
        "ON (Sl.КодСубъектаРФ = Lt.КодСубъектаРФ) AND (Sl.КодЛесничества = Lt.КодЛесничестваАук)) " +
        "ON (Lt.Период = Au.Период) AND (Au.Аукцион_Номер = Lt.Аукцион_Номер) AND " +
        "(Au.Аукцион_Дата = Lt.Аукцион_Дата) AND (Au.КодЛесничества = Lt.КодЛесничестваАук) AND " +
        "(Au.КодСубъектаРФ = Lt.КодСубъектаРФ) AND (Au.Год = Lt.Год) " +
                        "WHERE (Au.Аукцион_Дата=#1/1/2008#" &
                                IIf(Параметры.codePeriod = "1", " AND Au.Период='" & Параметры.codePeriod & "'", "") &
                        ")  ORDER BY Lt.Год, Lt.Период, Lt.КодСубъектаРФ, Sl.НаименованиеЛесничества;"

        Dim dct As New Dictionary(Of String, Integer)

        Try
            ' Key columns hidden in each mode; mode 2 also hides the auction date, number and lot
            ' number, but keeps Период visible.
            Dim listSysColumnsVis1 As New List(Of String) From {"Год", "Период", "КодСубъектаРФ",
                                             "КодЛесничества"}
            Dim listSysColumnsVis2 As New List(Of String) From {"Год", "КодСубъектаРФ", "КодЛесничестваАук",
                                             "Аукцион_Дата",
                                             "Аукцион_Номер", "Лот_Номер",
                                             "КодЛесничества"}

            ' Headers are assigned by column index, so each list must follow the SELECT order and
            ' then one empty entry per button column. Mode 1: 8 query columns + 3 buttons = 11
            ' entries; mode 2: 15 columns + 2 buttons (no Лоты) = 17. A list shorter than the
            ' column count throws and the function returns False.
            Dim listColumnHeaders1 As New List(Of String) From {"Год", "Период", "КодСубъектаРФ",
                                        "КодЛесничестваАук", "Организатор аукциона",
                                                "Дата аукциона", "Номер аукциона", "Перечень лотов",
                                                "", "", ""}

            Dim listColumnHeaders2 As New List(Of String) From {"Год", "Период", "КодСубъектаРФ",
                                    "КодЛесничества", "Лесничество",
                                                "Аукцион_Дата", "Аукцион_Номер", "Лот_Номер", "КодЛесничества",
                                                "Количество договоров (шт)", "Площадь (га)",
                                                "Вырубаемый объём деловой древесины (куб. м)",
                                                "Вырубаемый объём дровяной древесины (куб. м)",
                                                "Плата по договорам для собств. нужд (тыс. руб)",
                                                "Плата по договорам по ставкам (1) (тыс. руб)", "", ""}

            Dim listSysExcisionColumns As List(Of String) = IIf(modeCont = "1", listSysColumnsVis1, listSysColumnsVis2)

            Dim listColumnHeaders As List(Of String) = IIf(modeCont = "1", listColumnHeaders1, listColumnHeaders2)

            ' The connection-string template from Параметры is completed with the database path.
            pathBD = String.Format(Параметры.strConnBD, Параметры.strBD)

            Using connBD = New OleDbConnection(pathBD)
                Try
                    connBD.Open()

                    ' Fill into an existing table would add to its rows and columns; removing it
                    ' first makes the table match the chosen query alone.
                    If ds.Tables.Contains("Аукционы") Then
                        ds.Tables.Remove("Аукционы")
                    End If

                    ' A local adapter scoped to this fill; the mode picks which of the two queries
                    ' runs.
                    Using dataAdapter = New OleDbDataAdapter(IIf(modeCont = "1", strQuery, strQuery_), connBD)
                        dataAdapter.Fill(Параметры.ds, "Аукционы")
                    End Using
                    connBD.Close()

                    With dtGrid
                        dtGrid.Columns.Clear()

                        ' A new binding source each time means the filter is reset; callers that
                        ' reload run m_Фильтры afterwards.
                        bsGrid = New BindingSource(Параметры.ds, "Аукционы")
                        bdNavigator.BindingSource = bsGrid
                        .DataSource = bsGrid
                    End With

                Catch ex As Exception
                    MsgBox("Ошибки в данных: " & ex.Message, vbOKOnly Or vbExclamation, "Ошибки в данных")
                    ' Returning from inside Using still disposes the connection.
                    Return False
                End Try
            End Using

            ' Both queries return Аукцион_Дата and Аукцион_Номер, so these lookups hold in either
            ' mode; ПереченьЛотов and a visible Период exist only in one mode each.
            dtGrid.Columns("Аукцион_Дата").Width = 90
            dtGrid.Columns("Аукцион_Номер").Width = 90
            If modeCont = "1" Then
                dtGrid.Columns("ПереченьЛотов").Width = 250
            End If
            If modeCont = "2" Then
                dtGrid.Columns("Период").Width = 50
            End If

            'теперь добавляем кнопки
            Dim btn As New System.Windows.Forms.DataGridViewButtonColumn

            ' Button text to column name; the names are what CellContentClick and CellMouseEnter
            ' switch on, and all button headers are empty, so their order does not affect the
            ' header mapping.
            Dim buttonCollection As New Dictionary(Of String, String) From {
                     {"Лоты", "btnAdd"}, {"Правка", "btnEdit"}, {"X", "btnDelete"}}

            For Each itemKVP As KeyValuePair(Of String, String) In buttonCollection
                'кнопку перемещения в форму Лоты добавляем, только если mode = 1 = рабоа с аукционами
                If modeCont = "2" And itemKVP.Key = "Лоты" Then Continue For

                btn = New System.Windows.Forms.DataGridViewButtonColumn
                'Добавление кнопок Изменить и Удалить
                btn.HeaderText = ""
                btn.Text = itemKVP.Key
                btn.Name = itemKVP.Value

                dtGrid.Columns.Add(btn)
                ' Only the delete column is narrowed, to fit its "X".
                If btn.Name = "btnDelete" Then
                    btn.Width = 30
                End If
                ' Makes every row's button show the column's Text instead of a cell value.
                btn.UseColumnTextForButtonValue = True
            Next

            'скрываем ненужные колонки
            For idx As Integer = 0 To dtGrid.ColumnCount - 1

                ' Hidden columns keep their place, so the index-based header assignment below
                ' still applies to them.
                If listSysExcisionColumns.Contains(dtGrid.Columns(idx).Name) Then
                    dtGrid.Columns(idx).Visible = False
                Else
                    ' And binds before Or, so a name containing "лата" is widened in any mode and
                    ' one containing "бъём" only in mode 2; e.g. "Объём" and "Плата_договор" both
                    ' reach width 150, and only the contract query has such columns.
                    If modeCont = "2" And dtGrid.Columns(idx).Name.Contains("бъём") Or
                                           dtGrid.Columns(idx).Name.Contains("лата") Then
                        dtGrid.Columns(idx).Width = 150
                    End If
                End If
                ' Index idx of the grid maps to entry idx of the header list; see the counts
                ' above.
                dtGrid.Columns(idx).HeaderText = listColumnHeaders(idx)
            Next

            'добавляем колонку отметки аукционов для объединения, если это подсистема Аукционы и уровень Субъект
            If (codeLes = "00" And modeCont = "1") Then
                ' The check column is added after the header loop, so it needs no entry in the
                ' header lists; the Contains guard prevents a duplicate name.
                Dim cl As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
                cl.Name = nameColumnCheck

                If Not dtGrid.Columns.Contains(nameColumnCheck) Then
                    dtGrid.Columns.Add(cl)
                End If
            End If

            ' The merge button stays hidden after each load until CellContentClick finds a checked
            ' row.
            tlbtn_UnionAuk.Visible = False

            dtGrid.PerformLayout()

            Return True
        Catch ex As Exception
            MsgBox("Ошибки в данных: " & ex.Message, vbOKOnly Or vbExclamation, "Ошибки в данных")

            Return False
        End Try
    End Function


    Private Sub butAddLot_Click(sender As Object, e As EventArgs)
        MsgBox("Click!")
    End Sub

    Private Sub cmbox_Лесничество_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbox_Лесничество.SelectionChangeCommitted
    End Sub

    Private Sub DataGridView_Sorted(sender As Object, e As EventArgs) Handles dtGrid.Sorted
        Cursor.Current = Cursors.WaitCursor
    End Sub

    Private Sub frmАукционы_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Cursor = Cursors.WaitCursor

        Try
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbExclamation, "Error")
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Close()
    End Sub

    Private Sub dtGrid_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) _
        Handles dtGrid.ColumnHeaderMouseClick
    End Sub

    Private Sub dtGrid_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) _
        Handles dtGrid.DataBindingComplete
        Cursor.Current = Cursors.WaitCursor

        For Each col As DataGridViewColumn In dtGrid.Columns
            ' With programmatic sort mode and an empty header-click handler, clicking a header
            ' does not sort the grid.
            col.SortMode = DataGridViewColumnSortMode.Programmatic
        Next
    End Sub

    ''' <summary>
    ''' Deletes the auction of row Indx from the Аукционы table, then reloads and refilters the grid
    ''' and reselects a nearby row. Year and subject come from Параметры rather than from the row;
    ''' forestry, date, number and period come from the row.
    ''' </summary>
    Private Sub m_УдалитьЗапись(ByVal Indx As Integer)
        'Процедура удаления записии в таблице построчно
        '   Indx - индекс удаляемой строки

        Try
            Dim st_Selected As Integer = 0
            Dim num_RowsAll As Integer = 0

            ' A row must be selected even though the row to delete is given by Indx.
            If dtGrid.SelectedRows.Count = 0 Then
                MsgBox("Вы не выбрали строку для удаления!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly,
                           "Удаление")
                Exit Sub
            Else
                If dtGrid.SelectedRows.Count > 0 Then
                    st_Selected = dtGrid.SelectedCells(0).RowIndex
                End If

                If MsgBox("Вы уверены, что хотите удалить эту запись?", MsgBoxStyle.YesNo, title:="Удаление записи") =
                       MsgBoxResult.No Then
                    Exit Sub
                End If

                ' Values are read before the reload below rebuilds the grid and invalidates these
                ' rows.
                Dim aukNum As String = dtGrid.Rows(Indx).Cells("Аукцион_Номер").Value.ToString
                Dim aukDate As String = m_Functions.convertDate(dtGrid.Rows(Indx).Cells("Аукцион_Дата").Value.ToString)
                Dim aukLes As String = dtGrid.Rows(Indx).Cells("КодЛесничества").Value.ToString
                Dim aukPer As String = dtGrid.Rows(Indx).Cells("Период").Value.ToString

                Dim pathBD = String.Format(Параметры.strConnBD, Параметры.strBD)

                Using connBD = New OleDbConnection(pathBD)
                    Try
                        connBD.Open()

                        ' The date is formatted by convertDate and placed into the SQL text
                        ' through {0}; the other values go to the "?" placeholders, which OLE DB
                        ' binds by position, so the AddWithValue calls must stay in the order Год,
                        ' КодСубъектаРФ, КодЛесничества, Аукцион_Номер, Период.
                        Dim cmd = New OleDbCommand(
                            String.Format(
                                "DELETE FROM Аукционы WHERE Год=? AND КодСубъектаРФ=? AND КодЛесничества=? AND Аукцион_Дата={0} AND Аукцион_Номер=? AND Период=?;",
                                aukDate), connBD)
                        cmd.Parameters.AddWithValue("Год", Параметры.codeYear)
                        cmd.Parameters.AddWithValue("КодСубъектаРФ", Параметры.codeSub)
                        cmd.Parameters.AddWithValue("КодЛесничества", aukLes)
                        cmd.Parameters.AddWithValue("Аукцион_Номер", aukNum)
                        cmd.Parameters.AddWithValue("Период", aukPer)

                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        ' A failed delete is reported, but the grid is still reloaded and
                        ' reselected below.
                        MsgBox(ex.Message, vbOKOnly Or vbExclamation, "Ошибки")
                    End Try
                End Using

                ' Reloading replaces bsGrid, so the filter has to be reapplied right after.
                m_ДаннВТаблицу()
                m_Фильтры()

                ' Counts visible rows after filtering.
                num_RowsAll = dtGrid.Rows.GetRowCount(DataGridViewElementStates.Visible)

                If num_RowsAll = 0 Then
                    Exit Sub
                Else
                    ' Keeps the same position if a row is still there, otherwise takes the last
                    ' one: with 5 visible rows, Indx 2 selects row 2, and Indx 4 gives 5 < 5 false
                    ' and selects row 4.
                    If (Indx + 1) < num_RowsAll Then
                        dtGrid.Rows(Indx).Selected = True
                    Else
                        dtGrid.Rows(num_RowsAll - 1).Selected = True
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Ошибка при удалении: " + ex.Message, vbOKOnly Or vbExclamation, "Errors")
        End Try
    End Sub

    Private Sub dtGrid_UserDeletingRow(ByVal sender As Object, ByVal e As DataGridViewRowCancelEventArgs) _
        Handles dtGrid.UserDeletingRow
        ' Asks before the grid removes a row the user deletes by key; No cancels, Yes lets the
        ' grid remove it from the bound table, and this handler issues no database command itself.
        Dim res As MsgBoxResult = MsgBox("Вы уверены, что хотите удалить этот " & IIf(modeCont = "1", "аукцион", "договор") & "?", MsgBoxStyle.YesNo,
                                         title:="Удаление " & IIf(modeCont = "1", "аукцион", "договор") & "а")

        If res = MsgBoxResult.No Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Puts the error on the row; for parse or commit errors it also warns and resets the cell to
    ''' an empty value of the column's type.
    ''' </summary>
    Private Sub DataGridView_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) _
        Handles dtGrid.DataError

        'Ошибка вывода возможной в последнем(незаполненном) столбце
        If e.ColumnIndex = -1 Then
            Exit Sub
        Else
            ' The row shows the exception text as its error mark.
            dtGrid.Rows(e.RowIndex).ErrorText = e.Exception.Message

            ' Only Parsing|Commit together, Commit alone or CurrentCellChange alone trigger the
            ' warning and reset; other contexts only set ErrorText.
            If e.Context = (DataGridViewDataErrorContexts.Parsing Or DataGridViewDataErrorContexts.Commit) Or
               e.Context = DataGridViewDataErrorContexts.Commit Or
               e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
                MsgBox(
                    "Введенное значение не соответствует типу поля!" & vbNewLine & vbNewLine & "Введите правильное значение.",
                    MsgBoxStyle.Exclamation, Title:="Ошибка ввода")
                If ds.Tables("Аукционы").Columns(e.ColumnIndex).DataType.ToString = "System.DateTime" Then
                    dtGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = DBNull.Value
                ElseIf ds.Tables("Аукционы").Columns(e.ColumnIndex).DataType.ToString = "System.Int32" Then
                    bsGrid(e.RowIndex).Row.Item(e.ColumnIndex) = 0
                ElseIf ds.Tables("Аукционы").Columns(e.ColumnIndex).DataType.ToString = "System.Decimal" Then
                    bsGrid(e.RowIndex).Row.Item(e.ColumnIndex) = 0.0
                ElseIf ds.Tables("Аукционы").Columns(e.ColumnIndex).DataType.ToString = "System.String" Then
                    bsGrid(e.RowIndex).Row.Item(e.ColumnIndex) = ""
                End If
            End If
        End If
    End Sub

    Private Sub dtGrid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtGrid.CellEndEdit
    End Sub

    Private Sub dtGrid_DefaultValuesNeeded(sender As Object, e As DataGridViewRowEventArgs) _
        Handles dtGrid.DefaultValuesNeeded
        ' A new grid row gets subject and year from the global parameters before the user types.
        e.Row.Cells("КодСубъектаРФ").Value = codeSub
        e.Row.Cells("Год").Value = codeYear
    End Sub

    Private Sub DataGridView_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) _
        Handles dtGrid.RowValidating
    End Sub

    Private Sub dtGrid_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dtGrid.RowValidated
        Console.WriteLine("dtGrid_RowValidated")
    End Sub

    Private Sub dtGrid_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) _
        Handles dtGrid.CellValidating
    End Sub

    Private Sub dtGrid_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dtGrid.CellValidated
    End Sub

    ''' <summary>
    ''' Dispatches clicks on the Лоты, Правка, X and check columns for rows with both an auction
    ''' date and number; the edit and lots forms get the row's key values and Me as parent_.
    ''' </summary>
    Private Sub dtGrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) _
        Handles dtGrid.CellContentClick
        Try
            ' Only clicks on the button and check columns are handled. The exception of a header
            ' click, with RowIndex or ColumnIndex -1, is caught and ignored below; any other is shown.
            If Not dtGrid.Rows(e.RowIndex).IsNewRow And
                   {"btnAdd", "btnEdit", "btnDelete", nameColumnCheck}.Contains(dtGrid.Columns(e.ColumnIndex).Name) Then 'только если этоне нижняя новая строка и нажатие на кнопку

                ' A DBNull cell gives an empty string from ToString, so rows without a date or
                ' number are ignored.
                If Not String.IsNullOrEmpty(dtGrid.Rows(e.RowIndex).Cells("Аукцион_Дата").Value.ToString) And
                       Not String.IsNullOrEmpty(dtGrid.Rows(e.RowIndex).Cells("Аукцион_Номер").Value.ToString) Then

                    If dtGrid.Columns(e.ColumnIndex).Name = "btnEdit" Then
                        If modeCont = "1" Then
                            ' The auction editor is modal; this form stays visible behind it.
                            Dim frm_ As New frmВводАукцион()
                            frm_.mode = "edit"
                            frm_.aukDate = dtGrid.Rows(e.RowIndex).Cells("Аукцион_Дата").Value.ToString
                            frm_.aukNum = dtGrid.Rows(e.RowIndex).Cells("Аукцион_Номер").Value.ToString
                            frm_.aukLes = dtGrid.Rows(e.RowIndex).Cells("КодЛесничества").Value
                            frm_.aukPer = dtGrid.Rows(e.RowIndex).Cells("Период").Value
                            frm_.parent_ = Me

                            frm_.ShowDialog()
                        ElseIf modeCont = "2" Then
                            ' When the working period is "2", rows of period "1" cannot be edited;
                            ' And evaluates both sides, comparing the cell value late-bound with
                            ' "1".
                            If (codePeriod = "2" And dtGrid.Rows(e.RowIndex).Cells("Период").Value = "1") Then
                                MsgBox("Во втором периоде нельзя редактировать данные первого периода!",
                                       MsgBoxStyle.Information, "Редактирование")
                            Else
                                ' The contract editor opens modally here, while the double-click
                                ' path opens it non-modally and hides this form.
                                Dim frm_ As New frmВводДоговор()
                                frm_.mode = "edit"
                                frm_.aukLes = dtGrid.Rows(e.RowIndex).Cells("КодЛесничества").Value
                                frm_.dogCount = dtGrid.Rows(e.RowIndex).Cells("Договор_Количество").Value
                                frm_.dogSqrl = dtGrid.Rows(e.RowIndex).Cells("Площадь_га").Value
                                frm_.dogVol1 = dtGrid.Rows(e.RowIndex).Cells("Объём").Value
                                frm_.dogVol2 = dtGrid.Rows(e.RowIndex).Cells("Объём_дровяной").Value
                                frm_.dogFee1 = dtGrid.Rows(e.RowIndex).Cells("Плата_договор").Value
                                frm_.dogFee2 = dtGrid.Rows(e.RowIndex).Cells("Плата_ставка").Value

                                frm_.aukPer = dtGrid.Rows(e.RowIndex).Cells("Период").Value
                                frm_.parent_ = Me

                                frm_.ShowDialog()
                            End If
                        End If
                    ElseIf dtGrid.Columns(e.ColumnIndex).Name = "btnAdd" Then
                        If modeCont = "1" Then
                            ' The lots form is non-modal and this form is hidden while it is open.
                            Dim frm_ As New frmЛоты
                            frm_.aukDate = dtGrid.Rows(e.RowIndex).Cells("Аукцион_Дата").Value.ToString
                            frm_.aukNum = dtGrid.Rows(e.RowIndex).Cells("Аукцион_Номер").Value.ToString
                            frm_.aukLes = dtGrid.Rows(e.RowIndex).Cells("КодЛесничества").Value
                            frm_.aukPer = dtGrid.Rows(e.RowIndex).Cells("Период").Value
                            frm_.parent_ = Me

                            frm_.Show()
                            Me.Hide()
                        End If
                    ElseIf dtGrid.Columns(e.ColumnIndex).Name = nameColumnCheck Then
                        ' The check cell is toggled by hand here; unchecking needs no validation.
                        If dtGrid.Rows(e.RowIndex).Cells(nameColumnCheck).Value Then
                            dtGrid.Rows(e.RowIndex).Cells(nameColumnCheck).Value = False
                        Else
                            dtGrid.Rows(e.RowIndex).Cells(nameColumnCheck).Value = True

                            ' Lists checked rows, other than the one just clicked, whose date or
                            ' number differs from it. Example: row A (date d, number 5) is
                            ' checked; checking row B (date d, number 6) finds A, so B is
                            ' unchecked again. This keeps every checked row on one date and
                            ' number.
                            Dim lstNmbAuk = (From r_ As DataGridViewRow In dtGrid.Rows
                                             Let tmpDate = r_.Cells("Аукцион_Дата").Value
                                             Let tmpNmb = r_.Cells("Аукцион_Номер").Value
                                             Let chs = r_.Cells(nameColumnCheck).Value
                                             Where chs IsNot Nothing AndAlso chs <> False And
                                                   (tmpDate <> dtGrid.Rows(e.RowIndex).Cells("Аукцион_Дата").Value Or
                                                    tmpNmb <> dtGrid.Rows(e.RowIndex).Cells("Аукцион_Номер").Value)
                                             Select tmpNmb).ToList

                            If lstNmbAuk.Count > 0 Then
                                MsgBox("Нельзя объединить аукционы с разными номерами или датами проведения!",
                                       MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Ошибки")

                                dtGrid.Rows(e.RowIndex).Cells(nameColumnCheck).Value = False
                            End If
                        End If

                        ' After any toggle, the merge button is shown only if at least one row
                        ' remains checked.
                        Dim markedAukList = (From r_ As DataGridViewRow In dtGrid.Rows
                                             Let chs = r_.Cells(nameColumnCheck).Value
                                             Where chs IsNot Nothing AndAlso chs <> False
                                             Select chs).ToList

                        If markedAukList.Count > 0 Then
                            tlbtn_UnionAuk.Visible = True
                        Else
                            tlbtn_UnionAuk.Visible = False
                        End If
                    ElseIf dtGrid.Columns(e.ColumnIndex).Name = "btnDelete" Then
                        ' The delete reloads the grid, which must wait until this click is over.
                        BeginInvoke(Sub() m_УдалитьЗапись(e.RowIndex))
                    Else
                        MsgBox("Ошибки в введенных аукционах, не могу перейти к вводу и редактированию лотов",
                               MsgBoxStyle.Exclamation, "Ошибки")
                    End If
                End If
            End If
        Catch ex As Exception
            If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then MsgBox(ex.Message, vbOKOnly Or vbExclamation, "Ошибки")
        End Try
    End Sub

    ''' <summary>
    ''' Selects the first row whose subject and year equal the global parameters and whose forestry,
    ''' date text and number match the arguments; with no match it selects row 0. Returns False only
    ''' when something throws, such as an empty grid or a null cell.
    ''' </summary>
    Public Function m_найтиИндекс(aukNum As String, aukDate As String, aukLes As String) As Boolean
        'Процедура, которая выполняет поиск по номеру аукциона и устанавливает его Активным
        'Используется при вводе новой записи

        Try
            Dim indx As Integer = 0

            ' Dates are compared as each cell's ToString text, so aukDate must come in that same
            ' text form.
            Dim lst = dtGrid.Rows.Cast(Of DataGridViewRow) _
                .Where(Function(r) r.Cells("КодСубъектаРФ").Value.ToString = Параметры.codeSub And
                                   r.Cells("КодЛесничества").Value = aukLes And
                                   r.Cells("Год").Value.ToString = Параметры.codeYear And
                                   r.Cells("Аукцион_Дата").Value.ToString = aukDate And
                                   r.Cells("Аукцион_Номер").Value.ToString = aukNum) _
                .Select(Function(r) r.Index)

            If lst.Count > 0 Then
                indx = lst(0)
            End If

            dtGrid.Rows(indx).Selected = True

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub butAddAuk_Click(sender As Object, e As EventArgs) Handles butAddAuk.Click
        Try
            ' Opens the new-auction editor modally with this form as parent_.
            Dim frm_ As New frmВводАукцион()
            frm_.mode = "new"
            frm_.parent_ = Me
            frm_.ShowDialog()
        Catch ex As Exception
            MsgBox("butAddAuk_Click" + ex.Message, vbExclamation + vbOKOnly, "Error!")
        End Try
    End Sub

    Private Sub ToolStripComboBoxLes_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles cmb_Лесничество.SelectedIndexChanged
        ' Each change in the forestry combo box reapplies the filter.
        m_Фильтры()
    End Sub

    ''' <summary>
    ''' Filters bsGrid by the code in element 1 of the selected combo item. The value meaning all
    ''' forestries is "*" in mode 1 and "00" otherwise, and it clears the filter; e.g. code "05"
    ''' gives "КодЛесничества='05'". In mode 2 choosing "00" therefore shows every row, not only
    ''' subject rows.
    ''' </summary>
    Public Sub m_Фильтры(Optional ByVal mode As Integer = 0)
        'Процедура настройки фильтров для таблицы
        Try

            Dim strFilters As String = ""

            'фильтр по лесничества
            If cmb_Лесничество.ComboBox.Items.Count > 0 Then
                ' With nothing selected, SelectedItem is Nothing and the exception goes to the
                ' message below.
                If cmb_Лесничество.ComboBox.SelectedItem(1).ToString <> IIf(modeCont = "1", "*", "00") Then
                    strFilters = "КодЛесничества='" + cmb_Лесничество.ComboBox.SelectedItem(1).ToString + "'"
                End If
            End If

            ' The filter uses DataView row-filter syntax; an empty string shows every row.
            bsGrid.Filter = strFilters
        Catch ex As Exception
            MsgBox("Ошибка при настройке фильтров: " & vbNewLine & ex.Message, vbOKOnly Or vbExclamation, "Ошибка")
        End Try
    End Sub

    ''' <summary>
    ''' Auction mode opens the lots form; contract mode applies the period-1 rule and opens the
    ''' contract editor; both are non-modal and hide this form.
    ''' </summary>
    Private Sub dtGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtGrid.CellDoubleClick
        'дабл клик на строке таблицы аукционов - форма Лоты
        '                                       - Договоров

        If e.RowIndex = -1 Then Exit Sub 'если выделена пустая строка

        ' Also requires a selected row, so a double-click is ignored while nothing is selected.
        If dtGrid.Rows.Count > 0 Then
            If dtGrid.SelectedRows.Count > 0 Then

                If modeCont = "1" Then
                    Dim frmЛоты_ As New frmЛоты()

                    frmЛоты_.aukDate = dtGrid.Rows(e.RowIndex).Cells("Аукцион_Дата").Value.ToString
                    frmЛоты_.aukNum = dtGrid.Rows(e.RowIndex).Cells("Аукцион_Номер").Value.ToString
                    frmЛоты_.aukLes = dtGrid.Rows(e.RowIndex).Cells("КодЛесничества").Value.ToString
                    frmЛоты_.aukPer = dtGrid.Rows(e.RowIndex).Cells("Период").Value
                    frmЛоты_.parent_ = Me

                    frmЛоты_.Show()
                    Me.Hide()
                Else
                    If (codePeriod = "2" And dtGrid.Rows(e.RowIndex).Cells("Период").Value = "1") Then
                        MsgBox("Во втором периоде нельзя редактировать данные первого периода!",
                               MsgBoxStyle.Information, "Редактирование")
                    Else
                        Dim frm_ As New frmВводДоговор()
                        frm_.mode = "edit"
                        frm_.aukLes = dtGrid.Rows(e.RowIndex).Cells("КодЛесничества").Value
                        frm_.dogCount = dtGrid.Rows(e.RowIndex).Cells("Договор_Количество").Value
                        frm_.dogSqrl = dtGrid.Rows(e.RowIndex).Cells("Площадь_га").Value
                        frm_.dogVol1 = dtGrid.Rows(e.RowIndex).Cells("Объём").Value
                        frm_.dogVol2 = dtGrid.Rows(e.RowIndex).Cells("Объём_дровяной").Value
                        frm_.dogFee1 = dtGrid.Rows(e.RowIndex).Cells("Плата_договор").Value
                        frm_.dogFee2 = dtGrid.Rows(e.RowIndex).Cells("Плата_ставка").Value

                        frm_.aukPer = dtGrid.Rows(e.RowIndex).Cells("Период").Value
                        frm_.parent_ = Me

                        frm_.Show()
                        Me.Hide()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub ToolStripButton_Add_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Add.Click
        Try
            Dim frm_ As New frmВводАукцион()
            frm_.mode = "new"
            frm_.parent_ = Me
            frm_.ShowDialog()
        Catch ex As Exception
            MsgBox("butAddAuk_Click" + ex.Message, vbExclamation + vbOKOnly, "Error!")
        End Try
    End Sub

    ''' <summary>
    ''' Opens a non-modal new-contract editor and hides this form; Load hides this button in auction
    ''' mode.
    ''' </summary>
    Private Sub ToolStripButton_Dog_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Dog.Click
        Dim frm_ As New frmВводДоговор()
        frm_.mode = "new"
        frm_.parent_ = Me
        frm_.Show()
        Me.Hide()

    End Sub


    Private Sub dtGrid_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) _
        Handles dtGrid.CellMouseEnter
        'Подсказка при наведении указателя мыши на ячейку таблицы
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            ' Tooltips are set per cell on each hover, only for the three button columns.
            If dtGrid.Columns(e.ColumnIndex).Name = "btnEdit" Then
                dtGrid.ShowCellToolTips = True
                dtGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText =
                    "Редактирование"
            ElseIf dtGrid.Columns(e.ColumnIndex).Name = "btnDelete" Then
                dtGrid.ShowCellToolTips = True
                dtGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText =
                    "Удалить"
            ElseIf dtGrid.Columns(e.ColumnIndex).Name = "btnAdd" Then
                dtGrid.ShowCellToolTips = True
                dtGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText =
                    "Перейти на форму Лоты"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Merges the checked auctions: aborts if two of them share a lot number, otherwise calls the
    ''' merge helper, reloads and reselects the merged auction.
    ''' </summary>
    Private Sub tlbtn_UnionAuk_Click(sender As Object, e As EventArgs) Handles tlbtn_UnionAuk.Click
        'выбираем первые и вторые аукционы

        Dim tmpDate = ""
        Dim tmpNumber = ""

        ' Without the check column (not subject level, or contract mode) there is nothing to
        ' merge.
        If Not dtGrid.Columns.Contains(nameColumnCheck) Then Exit Sub

        Dim aukListNwBs = (From r_ As DataGridViewRow In dtGrid.Rows
                           Let chs = r_.Cells(nameColumnCheck).Value
                           Where chs IsNot Nothing AndAlso chs <> False
                           Select r_.Index).ToList

        'проверяем объединяемые аукционы на наличие одинаковых номеров лотов
        Dim lotsListAuk = (From r_ As DataGridViewRow In dtGrid.Rows
                           Let chs = r_.Cells(nameColumnCheck).Value
                           Where chs IsNot Nothing AndAlso chs <> False And
                                 r_.Cells("ПереченьЛотов").Value.ToString <> ""
                           Select Replace(r_.Cells("ПереченьЛотов").Value.ToString, " ", "").Split(",")).ToList

        ' Compares every lot of each auction with the lists of all other auctions; "3" in both
        ' {"1","2","3"} and {"3","4"} aborts the whole merge. Repeats within one list are not
        ' checked.
        For idxAuk As Integer = 0 To lotsListAuk.Count - 1
            For Each lot_Nmb In lotsListAuk(idxAuk)
                For indxAk As Integer = 0 To lotsListAuk.Count - 1
                    If idxAuk <> indxAk Then
                        If lotsListAuk(indxAk).Contains(lot_Nmb) Then
                            MsgBox("В объединяемых аукционах есть лоты с одинаковыми номерами",
                                   MsgBoxStyle.Information, "Объединение невозможно")
                            Exit Sub
                        End If
                    End If
                Next
            Next
        Next

        Dim iCount As Integer = 0

        If aukListNwBs.Count > 0 Then
            ' Assigning the cell value to a String turns the date into text; it and the number of
            ' the first checked row are kept to reselect the result after the reload.
            tmpDate = dtGrid.Rows(aukListNwBs(0)).Cells("Аукцион_Дата").Value
            tmpNumber = dtGrid.Rows(aukListNwBs(0)).Cells("Аукцион_Номер").Value.ToString

            ' An empty returned string means every auction was merged; otherwise its text is
            ' shown.
            Dim errMsg As String = m_Functions.m_ОбъединениеАукционов(Me.dtGrid)

            If errMsg <> "" Then
                MsgBox(errMsg, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Не все аукционы были объеденены!")
            End If

            ' These appearance changes persist, though the reload below hides the button again
            ' until a row is checked.
            tlbtn_UnionAuk.ForeColor = Color.Maroon
            tlbtn_UnionAuk.Text = nameColumnCheck

            ' m_ДаннВТаблицу adds a fresh, unchecked check column again at subject level.
            If dtGrid.Columns.Contains(nameColumnCheck) Then
                dtGrid.Columns.Remove(nameColumnCheck)
            End If

            m_ДаннВТаблицу()
            m_Фильтры()

            ' The search passes the date text with a zero time appended and forestry code "00",
            ' since m_найтиИндекс compares against each cell's ToString text.
            If tmpDate <> "" Then
                m_найтиИндекс(tmpNumber,
                              tmpDate & " 0:00:00", "00")
            End If
        Else
            MsgBox("Нет выбранных аукционов для объединения",
                   MsgBoxStyle.Information, "")
        End If


    End Sub

End Class
