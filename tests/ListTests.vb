''' <summary>
''' Opens the list through the main window in mode "1" or "2" and checks which rows its grid shows
''' for the chosen subject, district, year and period. It also checks how the district combo filters
''' those rows and what closing and deleting remove. OpenList clears the shared Параметры values
''' before it presses the main-window button.
''' </summary>
Public Class ListTests
    Inherits TestDb

    <Fact>
    Public Sub StartOpensTheChosenListAndCloseGoesBack()
        Параметры.codeLes = "02"
        Dim list = OpenList("1")
        Assert.True(list.Visible)
        Assert.Equal("1", list.modeCont)
        ' OpenList cleared these, so opening the list fills them again from the main window's
        ' fields.
        Assert.Equal({"01", "02", "2020", "1"}, {Параметры.codeSub, Параметры.codeLes, Параметры.codeYear, Параметры.codePeriod})

        list.btn_Close.PerformClick()
        ' Closing drops the global reference to the list and removes the Аукционы table from the
        ' shared dataset.
        Assert.Null(GlobalVariables.frmAuk_)
        Assert.False(Параметры.ds.Tables.Contains("Аукционы"))
    End Sub

    <Fact>
    Public Sub AuctionsListNamesOrganisersAndKeepsToPeriodOne()
        AddAuction("01", 10, "7")
        AddAuction("00", 11, "8")
        ' The district 03 row has the 2008-01-01 date and '0' number that contract rows use, and
        ' it stays out of the auctions list in both periods.
        Exec("INSERT INTO Аукционы VALUES ('2020', '2', '01', '02', '2020-09-01 00:00:00', '9', '');" +
             "INSERT INTO Аукционы VALUES ('2020', '1', '01', '03', '2008-01-01 00:00:00', '0', '0');")

        Dim names = Function(list As frmАукционы) list.dtGrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("НаименованиеЛесничества").Value))
        Assert.Equal({"Северное", "Cубъект"}, names(OpenList("1")))
        Параметры.codePeriod = "2"
        Dim bothPeriods = OpenList("1")
        Assert.Equal({"Северное", "Cубъект", "Южное"}, names(bothPeriods))

        ' A value that cannot be shown is no input error: no message, and the value stays.
        AnswerNextMessage(DialogResult.OK)
        ' Reflection calls the grid's protected OnDataError the way a failed format of the first
        ' row's number would.
        GetType(DataGridView).GetMethod("OnDataError", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(bothPeriods.dtGrid, {False, New DataGridViewDataErrorEventArgs(New FormatException(), bothPeriods.dtGrid.Columns("Аукцион_Номер").Index, 0,
                                                                           DataGridViewDataErrorContexts.Formatting Or DataGridViewDataErrorContexts.Display)})
        Assert.Empty(Answered)
        Assert.Equal("7", bothPeriods.dtGrid.Rows(0).Cells("Аукцион_Номер").Value)
    End Sub

    <Fact>
    Public Sub ContractsListShowsOwnNeedsRowsWithTheirValues()
        AddAuction("01", 10, "7", "1:01")
        ' One contract: an Аукционы row with date 2008-01-01 and number '0', and a Лоты row
        ' holding its count, area, volumes and fees.
        Exec("INSERT INTO Аукционы VALUES ('2020', '1', '01', '02', '2008-01-01 00:00:00', '0', '0');" +
             "INSERT INTO Лоты VALUES ('2020', '1', '01', '02', '2008-01-01 00:00:00', '0', 0, '02', 3, 1.5, 20, 5, 7.25, 6);")

        Dim list = OpenList("2")
        Dim row = Assert.Single(list.dtGrid.Rows.Cast(Of DataGridViewRow))
        ' Only the contract shows, not the auction, and 1.5 and 7.25 read back as "1,5" and
        ' "7,25".
        Assert.Equal({"Южное", "3", "1,5", "7,25"}, {"НаименованиеЛесничества", "Договор_Количество", "Площадь_га", "Плата_договор"}.Select(Function(c) row.Cells(c).Value.ToString))
        Assert.False(list.dtGrid.Columns("КодЛесничества").Visible)
    End Sub

    <Fact>
    Public Sub DistrictComboFiltersBothLists()
        AddAuction("01", 10, "7")
        AddAuction("02", 10, "7")
        AddAuction("00", 11, "8")
        Exec("INSERT INTO Аукционы VALUES ('2020', '1', '01', '02', '2008-01-01 00:00:00', '0', '0');" +
             "INSERT INTO Лоты (Год, Период, КодСубъектаРФ, КодЛесничестваАук, Аукцион_Дата, Аукцион_Номер, Лот_Номер, КодЛесничества) " +
             "VALUES ('2020', '1', '01', '02', '2008-01-01 00:00:00', '0', 0, '02');")

        Dim list = OpenList("1")
        Dim choose = Function(code As String) As Integer
                         Dim cmb = list.cmb_Лесничество.ComboBox
                         ' Combo items are rows with the code in their second column, and the grid
                         ' is counted right after the index change.
                         cmb.SelectedIndex = Enumerable.Range(0, cmb.Items.Count).First(Function(i) cmb.Items(i)(1).ToString = code)
                         Return list.dtGrid.Rows.Count
                     End Function
        ' "*" shows all three auctions, while "02" shows only its auction and leaves out the
        ' district 02 contract row.
        Assert.Equal(3, choose("*"))
        Assert.Equal(1, choose("00"))
        Assert.Equal(1, choose("02"))

        list.Close()
        list = OpenList("2")
        Assert.Equal(1, choose("00"))
        Assert.Equal(0, choose("01"))
    End Sub

    <Fact>
    Public Sub DeleteAsksFirstAndTakesTheLotsAlong()
        AddAuction("01", 10, "7", "1:01", "2:01")
        AddAuction("02", 11, "8")
        Dim list = OpenList("1")
        Dim cmb = list.cmb_Лесничество.ComboBox
        cmb.SelectedIndex = Enumerable.Range(0, cmb.Items.Count).First(Function(i) cmb.Items(i)(1).ToString = "01")

        ' With the filter on 01, row 0 is the auction owning lots 1 and 2. No keeps it, and Yes
        ' deletes it with both lots and empties the grid.
        AnswerNextMessage(DialogResult.No)
        ClickCell(list, "btnDelete", 0)
        Assert.Equal(2, Rows("SELECT * FROM Аукционы").Count)

        AnswerNextMessage(DialogResult.Yes)
        ClickCell(list, "btnDelete", 0)
        Assert.Equal({"02"}, Rows("SELECT КодЛесничества FROM Аукционы"))
        Assert.Empty(Rows("SELECT * FROM Лоты"))
        Assert.Equal(0, list.dtGrid.Rows.Count)
    End Sub
End Class
