''' <summary>
''' Checks frmВводАукцион against the test database of TestDb: each test seeds auctions with
''' AddAuction, opens the auction list with OpenList("1"), shows the dialog through Entry so its
''' Load runs, and presses Save. Application.DoEvents lets the reload that Save posts with
''' BeginInvoke run before the list is checked. Message boxes are answered in advance with
''' AnswerNextMessage, and the test counts them in Answered.
''' </summary>
Public Class AuctionEntryTests
    Inherits TestDb

    Private Function Entry(list As frmАукционы, mode As String, Optional aukDate As String = "", Optional aukNum As String = "", Optional aukLes As String = "") As frmВводАукцион
        Dim frm As New frmВводАукцион With {.mode = mode, .aukDate = aukDate, .aukNum = aukNum, .aukLes = aukLes, .aukPer = "1", .parent_ = list}
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub AddPutsTheAuctionIntoTheListSelected()
        AddAuction("01", 10, "7")
        Dim list = OpenList("1")
        Dim frm = Entry(list, "new")
        Assert.Equal("00", frm.cmb_Организатор.SelectedValue)
        frm.cmb_Организатор.SelectedValue = "02"
        frm.dtp_Дата.Value = New Date(2020, 3, 15)
        frm.txt_Номер.Text = "12"
        frm.btn_Сохранить.PerformClick()
        Application.DoEvents()

        ' The last field is empty, as a new auction gets an empty ПереченьЛотов.
        Assert.Contains("2020|1|01|02|15.03.2020 0:00:00|12|", Rows("SELECT * FROM Аукционы"))
        Assert.True(frm.IsDisposed)
        Dim added = list.dtGrid.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("Аукцион_Номер").Value = "12")
        Assert.Equal("Южное", added.Cells("НаименованиеЛесничества").Value)
        Assert.True(added.Selected)
    End Sub

    <Fact>
    Public Sub EditChangesDateAndNumberAndTheLotsFollow()
        AddAuction("01", 10, "7", "1:01")
        Dim list = OpenList("1")
        Dim frm = Entry(list, "edit", "10.03.2020 0:00:00", "7", "01")
        Assert.Equal({"7", "01"}, {frm.txt_Номер.Text, frm.cmb_Организатор.SelectedValue})
        frm.txt_Номер.Text = "9"
        frm.dtp_Дата.Value = New Date(2020, 3, 20)
        frm.btn_Сохранить.PerformClick()
        Application.DoEvents()

        Assert.Equal({"01|20.03.2020 0:00:00|9"}, Rows("SELECT КодЛесничества, Аукцион_Дата, Аукцион_Номер FROM Аукционы"))
        ' The dialog updates only Аукционы; the lot follows the new date and number through the
        ' relation.
        Assert.Equal({"01|20.03.2020 0:00:00|9|1"}, Rows("SELECT КодЛесничестваАук, Аукцион_Дата, Аукцион_Номер, Лот_Номер FROM Лоты"))
    End Sub

    <Fact>
    Public Sub EmptyNumberAndRefusedSaveKeepTheDialogOpen()
        AddAuction("01", 10, "7")
        Dim list = OpenList("1")
        Dim frm = Entry(list, "new")
        frm.cmb_Организатор.SelectedValue = "01"
        frm.dtp_Дата.Value = New Date(2020, 3, 10)

        AnswerNextMessage(DialogResult.OK)
        ' The first Save stops at the empty number; the second repeats the key of auction 7 of 10
        ' March and is refused by the database, so two messages appear and the dialog stays open.
        frm.btn_Сохранить.PerformClick()
        frm.txt_Номер.Text = "7"
        AnswerNextMessage(DialogResult.OK)
        frm.btn_Сохранить.PerformClick()

        Assert.Equal(2, Answered.Count)
        Assert.Single(Rows("SELECT * FROM Аукционы"))
        Assert.False(frm.IsDisposed)
    End Sub
End Class
