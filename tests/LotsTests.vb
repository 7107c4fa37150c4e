''' <summary>
''' Opens the lots form for the district 00 auction of 15 March 2020 with number 5, edits its grid
''' and saves. It then checks Лоты, the auction's ПереченьЛотов and the parent list.
''' </summary>
Public Class LotsTests
    Inherits TestDb

    Private Function Lots(list As frmАукционы) As frmЛоты
        Dim frm As New frmЛоты With {.aukDate = "15.03.2020 0:00:00", .aukNum = "5", .aukLes = "00", .aukPer = "1", .parent_ = list}
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub SavedLotsComeBackAndMakeTheLotList()
        AddAuction("00", 15, "5")
        Dim list = OpenList("1")
        Dim frm = Lots(list)
        For Each les In {"Южное", "01", "03"}   ' Mono's district cell hands on the name
            frm.btn_Добавить.PerformClick()
            frm.dtGrid.Rows(frm.dtGrid.Rows.Count - 1).Cells("КодЛесничества").Value = les
        Next
        frm.dtGrid.Rows(1).Cells("Договор_Количество").Value = 4
        frm.btn_Сохранить.PerformClick()
        ' Added rows are numbered 1 to 3 in order, and the district set by name is stored as its
        ' code 02.
        Assert.Equal({"1|02|", "2|01|4", "3|03|"}, Rows("SELECT Лот_Номер, КодЛесничества, Договор_Количество FROM Лоты ORDER BY 1"))
        ' Saving rewrites ПереченьЛотов as the comma-joined lot numbers.
        Assert.Equal({"1,2,3"}, Rows("SELECT ПереченьЛотов FROM Аукционы"))

        frm.dtGrid.Rows(1).Cells("Договор_Количество").Value = 6
        CType(frm.dtGrid.Rows(0).DataBoundItem, DataRowView).Delete()   ' as the grid does on the Delete key
        frm.btn_Сохранить.PerformClick()
        frm.btn_Close.PerformClick()
        ' Saving after lot 1 is deleted updates the parent list's row to 2,3 without reopening the
        ' list.
        Assert.Equal("2,3", list.dtGrid.Rows(0).Cells("ПереченьЛотов").Value)

        frm = Lots(list)
        Assert.Equal({"2|6", "3|"}, frm.dtGrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Лот_Номер").Value & "|" & r.Cells("Договор_Количество").Value.ToString))
        ' After reopening, the cell holds the district code, while its formatted value is the
        ' district name.
        Assert.Equal("Северное", frm.dtGrid.Rows(0).Cells("КодЛесничества").FormattedValue)
    End Sub

    <Fact>
    Public Sub LotNumberUsedTwiceIsRefused()
        AddAuction("00", 15, "5", "1:01")
        Dim frm = Lots(OpenList("1"))
        frm.btn_Добавить.PerformClick()
        frm.dtGrid.Rows(1).Cells("Лот_Номер").Value = 1
        frm.dtGrid.Rows(1).Cells("КодЛесничества").Value = "02"

        AnswerNextMessage(DialogResult.OK)
        ' Lot 1 already exists, so saving brings one message and Лоты keeps only the original row.
        frm.btn_Сохранить.PerformClick()
        Assert.Single(Answered)
        Assert.Equal({"1|01"}, Rows("SELECT Лот_Номер, КодЛесничества FROM Лоты"))
    End Sub
End Class
