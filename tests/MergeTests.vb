''' <summary>
''' Merges the auctions ticked in the list's check column into one auction under district 00, and
''' checks the refusal when lot numbers clash.
''' </summary>
Public Class MergeTests
    Inherits TestDb

    <Fact>
    Public Sub CheckedAuctionsBecomeOneSubjectAuction()
        AddAuction("00", 10, "7", "4:03")
        AddAuction("01", 10, "7", "1:01", "2:01")
        AddAuction("02", 10, "7", "3:02")
        AddAuction("03", 12, "8")
        Dim list = OpenList("1")

        ClickCell(list, nameColumnCheck, 1)
        ClickCell(list, nameColumnCheck, 2)
        AnswerNextMessage(DialogResult.OK)
        ' Row 3 has a different date and number from the ticked rows, so ticking it brings a
        ' message and its box stays clear.
        ClickCell(list, nameColumnCheck, 3)
        Assert.Single(Answered)
        Assert.False(list.dtGrid.Rows(3).Cells(nameColumnCheck).Value)

        AnswerNextMessage(DialogResult.OK)
        list.tlbtn_UnionAuk.PerformClick()
        Assert.Single(Answered)
        ' The merged auction keeps the shared date and number and lists all four lots, which move
        ' to district 00 while keeping their own districts.
        Assert.Equal({"00|10.03.2020 0:00:00|7|1,2,3,4", "03|12.03.2020 0:00:00|8|"}, Rows("SELECT КодЛесничества, Аукцион_Дата, Аукцион_Номер, ПереченьЛотов FROM Аукционы ORDER BY 1"))
        Assert.Equal({"00|1|01", "00|2|01", "00|3|02", "00|4|03"}, Rows("SELECT КодЛесничестваАук, Лот_Номер, КодЛесничества FROM Лоты ORDER BY 2"))
        Assert.True(list.dtGrid.Rows(0).Selected)
        Assert.Equal("Cубъект", list.dtGrid.Rows(0).Cells("НаименованиеЛесничества").Value)
    End Sub

    <Fact>
    Public Sub AnAuctionThatCannotMergeIsNamedAndKept()
        AddAuction("01", 10, "7", "1:01")
        AddAuction("02", 10, "7", "1:02")
        ' Both auctions own lot 1, and their ПереченьЛотов become "01, 1" and "02, 1".
        Exec("UPDATE Аукционы SET ПереченьЛотов=КодЛесничества || ', 1';")
        Dim list = OpenList("1")
        ClickCell(list, nameColumnCheck, 0)
        ClickCell(list, nameColumnCheck, 1)
        AnswerNextMessage(DialogResult.OK)
        list.tlbtn_UnionAuk.PerformClick()
        Assert.Equal({"Объединение невозможно"}, Answered)

        ' The direct call returns an error naming the 02 auction. By now the 01 auction has become
        ' a 00 auction listing lot 1, while the 02 auction keeps its row and lot.
        Dim errMsg = m_Functions.m_ОбъединениеАукционов(list.dtGrid)
        Assert.StartsWith("Южное, аукцион № 7:", errMsg)
        Assert.Equal({"00|1", "02|02, 1"}, Rows("SELECT КодЛесничества, ПереченьЛотов FROM Аукционы ORDER BY 1"))
        Assert.Equal({"00|01", "02|02"}, Rows("SELECT КодЛесничестваАук, КодЛесничества FROM Лоты ORDER BY 1"))
    End Sub
End Class
