Imports System.Data.OleDb

''' <summary>
''' The lots of one auction: added, changed and deleted in the grid and written to Лоты on save,
''' with the auction's ПереченьЛотов kept as its lot numbers joined by ",".
''' </summary>
Public Class frmЛоты
    'ключ аукциона; aukDate - текст даты из таблицы аукционов
    Public aukDate As String = ""
    Public aukNum As String = ""
    ''' <summary>
    ''' "00" marks an auction of the subject itself; Load then gives new lots no default district.
    ''' </summary>
    Public aukLes As String = ""
    Public aukPer As String = ""
    ''' <summary>
    ''' FormClosed reloads this list directly and reselects the auction, so it must be set before
    ''' the form closes.
    ''' </summary>
    Public parent_ As frmАукционы

    ''' <summary>
    ''' Kept for the form's life and disposed in FormClosed; it is never opened here, as Fill and
    ''' Update open and close it themselves.
    ''' </summary>
    Private connBD As OleDbConnection
    Private dataAdapter As OleDbDataAdapter
    ''' <summary>
    ''' Supplies the INSERT, UPDATE and DELETE that Save's Update sends, built from the SELECT over
    ''' Лоты.
    ''' </summary>
    Private cmbuilder As OleDbCommandBuilder
    Private bsGrid As BindingSource
    ''' <summary>
    ''' Column 0 is the name and column 1 the code; the combo column and both Mono handlers read it
    ''' by these positions.
    ''' </summary>
    Private dtLes As DataTable

    Private Sub frmЛоты_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = Параметры.appProject + Параметры.Version + " - Лоты"

        dtLes = m_Functions.m_ТаблицаЛесничеств(False)
        ' The table has no subject row, so for "00" nothing matches and the caption names the
        ' subject.
        Dim rowLes = dtLes.Select("КодЛесничества='" & aukLes & "'")
        lblCaption.Text = "Лоты аукциона № " & aukNum & " от " & CDate(aukDate).ToShortDateString &
                          " (" & If(rowLes.Length > 0, rowLes(0)(0).ToString, "Субъект") & ")"

        connBD = New OleDbConnection(String.Format(Параметры.strConnBD, Параметры.strBD))
        Dim cmd = New OleDbCommand("SELECT * FROM Лоты WHERE Год=? AND Период=? AND КодСубъектаРФ=? AND КодЛесничестваАук=? " +
                                   "AND Аукцион_Дата=? AND Аукцион_Номер=? ORDER BY Лот_Номер;", connBD)
        ' The key's district binds to КодЛесничестваАук, as marks are bound by position, not by
        ' name.
        m_Functions.m_КлючАукциона(cmd, Параметры.codeYear, aukPer, Параметры.codeSub, aukLes, CDate(aukDate), aukNum)
        dataAdapter = New OleDbDataAdapter(cmd)
        cmbuilder = New OleDbCommandBuilder(dataAdapter)

        Dim dtLots As New DataTable
        dataAdapter.Fill(dtLots)

        ' New lots take the key of their auction.
        dtLots.Columns("Год").DefaultValue = Параметры.codeYear
        dtLots.Columns("Период").DefaultValue = aukPer
        dtLots.Columns("КодСубъектаРФ").DefaultValue = Параметры.codeSub
        dtLots.Columns("КодЛесничестваАук").DefaultValue = aukLes
        dtLots.Columns("Аукцион_Дата").DefaultValue = CDate(aukDate)
        dtLots.Columns("Аукцион_Номер").DefaultValue = aukNum
        ' A district auction's lots default to its own district; a subject auction's lots get
        ' theirs in the grid.
        If aukLes <> "00" Then dtLots.Columns("КодЛесничества").DefaultValue = aukLes
        ' Added after Fill, so only values set from now on are turned from names into codes.
        AddHandler dtLots.ColumnChanging, AddressOf dtLots_ColumnChanging
        bsGrid = New BindingSource(dtLots, Nothing)
        dtGrid.DataSource = bsGrid

        Dim headers As New Dictionary(Of String, String) From {
            {"Лот_Номер", "Номер лота"}, {"Договор_Количество", "Количество договоров (шт)"},
            {"Площадь_га", "Площадь (га)"}, {"Объём", "Вырубаемый объём деловой древесины (куб. м)"},
            {"Объём_дровяной", "Вырубаемый объём дровяной древесины (куб. м)"},
            {"Плата_договор", "Плата по договору (тыс. руб)"}, {"Плата_ставка", "Плата по ставкам (1) (тыс. руб)"}}

        For Each col As DataGridViewColumn In dtGrid.Columns
            ' Only columns with a header stay visible; КодЛесничества is then replaced by the
            ' combo column below.
            col.Visible = headers.ContainsKey(col.Name)
            If col.Visible Then col.HeaderText = headers(col.Name)
        Next

        ' The lot's district is chosen by name from the subject's districts.
        Dim idx As Integer = dtGrid.Columns("КодЛесничества").Index
        dtGrid.Columns.RemoveAt(idx)
        Dim cl As New DataGridViewComboBoxColumn()
        cl.Name = "КодЛесничества"
        cl.DataPropertyName = "КодЛесничества"
        cl.HeaderText = "Лесничество"
        cl.DataSource = dtLes
        cl.DisplayMember = "НаименованиеЛесничества"
        cl.ValueMember = "КодЛесничества"
        cl.Width = 150
        dtGrid.Columns.Insert(idx, cl)
    End Sub

    Private Sub dtLots_ColumnChanging(sender As Object, e As DataColumnChangeEventArgs)
        ' Under Mono the district cell hands on the district's name; the table keeps its code.
        If e.Column.ColumnName = "КодЛесничества" Then
            For Each r As DataRow In dtLes.Rows
                ' A proposed value equal to a district's name is swapped for its code; a code
                ' matches no name and passes unchanged.
                If r(0).Equals(e.ProposedValue) Then e.ProposedValue = r(1)
            Next
        End If
    End Sub

    Private Sub dtGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dtGrid.CellFormatting
        ' Under Mono the district cell shows what it holds; the user sees the district's name.
        If dtGrid.Columns(e.ColumnIndex).Name = "КодЛесничества" Then
            For Each r As DataRow In dtLes.Rows
                ' The reverse: a cell value equal to a district's code is shown as its name.
                If r(1).Equals(e.Value) Then e.Value = r(0)
            Next
        End If
    End Sub

    Private Sub dtGrid_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dtGrid.DataError
        MsgBox("Введенное значение не соответствует типу поля!" & vbNewLine & vbNewLine & "Введите правильное значение.",
               MsgBoxStyle.Exclamation, Title:="Ошибка ввода")
    End Sub

    Private Sub btn_Добавить_Click(sender As Object, e As EventArgs) Handles btn_Добавить.Click
        ' A new lot takes the key of its auction and the next free lot number.
        Dim dtLots As DataTable = bsGrid.DataSource
        Dim rowLot As DataRow = dtLots.NewRow()
        ' One above the highest number among rows still present that have one; deleted rows are
        ' skipped, as their values can't be read, and an empty table gives 1. E.g. numbers 1, 2
        ' and 5 give 6.
        rowLot("Лот_Номер") = 1 + (From r As DataRow In dtLots.Rows Where r.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(r("Лот_Номер"))
                                    Select CInt(r("Лот_Номер"))).DefaultIfEmpty(0).Max()
        ' NewRow has already given the row the auction's key from the column defaults.
        dtLots.Rows.Add(rowLot)
    End Sub

    Private Sub btn_Сохранить_Click(sender As Object, e As EventArgs) Handles btn_Сохранить.Click
        Try
            ' Both EndEdit calls move an edit still open in the grid into the table, or Update
            ' would miss it.
            dtGrid.EndEdit()
            bsGrid.EndEdit()
            dataAdapter.Update(bsGrid.DataSource)

            ' Rebuilt after Update, so the list is read from the saved lots.
            m_Functions.m_ОбновитьПереченьЛотов(Параметры.codeYear, aukPer, Параметры.codeSub, aukLes, CDate(aukDate), aukNum)
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly Or vbExclamation, "Ошибки")
        End Try
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Close()
    End Sub

    Private Sub frmЛоты_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        connBD.Dispose()

        ' Runs on every close, saved or not: the list is reloaded at once and the auction found by
        ' its key, with the date passed as the text it came in.
        parent_.m_ДаннВТаблицу()
        parent_.m_Фильтры()
        parent_.m_найтиИндекс(aukNum, aukDate, aukLes)
        parent_.Show()
    End Sub

End Class
