''' <summary>
''' Drives the contract entry form opened from the list in mode "2": its six text boxes are filled
''' and save is pressed, then the rows in Аукционы and Лоты and the list grid are checked. Message
''' boxes are answered in advance through AnswerNextMessage.
''' </summary>
Public Class ContractTests
    Inherits TestDb

    ''' <summary>
    ''' Values go to the boxes in order, so fewer than six leave the rest as the form set them. Edit
    ''' mode preloads count 3, area 1,5, volumes 20 and 5 and fees 7 and 6, so a single "4" changes
    ''' only the count.
    ''' </summary>
    Private Function Contract(list As frmАукционы, mode As String, ParamArray values() As String) As frmВводДоговор
        Dim frm As New frmВводДоговор With {.mode = mode, .aukLes = "02", .aukPer = "1", .parent_ = list}
        If mode = "edit" Then
            frm.dogCount = "3" : frm.dogSqrl = "1,5" : frm.dogVol1 = "20" : frm.dogVol2 = "5" : frm.dogFee1 = "7" : frm.dogFee2 = "6"
        End If
        frm.Show()
        ' Only a new entry picks its district; in edit mode the combo is expected disabled.
        If mode = "new" Then frm.cmb_Лесничество.SelectedValue = "02"
        Dim boxes = {frm.txt_Количество, frm.txt_Площадь, frm.txt_Объём, frm.txt_ОбъёмДров, frm.txt_ПлатаДоговор, frm.txt_ПлатаСтавка}
        For i = 0 To values.Length - 1
            boxes(i).Text = values(i)
        Next
        frm.btn_Сохранить.PerformClick()
        Application.DoEvents()
        Return frm
    End Function

    <Fact>
    Public Sub AddWritesTheDistrictsRowsAndTheListShowsThem()
        Dim list = OpenList("2")
        Contract(list, "new", "3", "1,5", "20", "5", "7,25", "6")

        Assert.Equal({"2020|1|01|02|01.01.2008 0:00:00"}, Rows("SELECT Год, Период, КодСубъектаРФ, КодЛесничества, Аукцион_Дата FROM Аукционы"))
        Assert.Equal({"02|02|3|1,5|20|5|7,25|6"}, Rows("SELECT КодЛесничестваАук, КодЛесничества, Договор_Количество, Площадь_га, Объём, Объём_дровяной, Плата_договор, Плата_ставка FROM Лоты"))
        Assert.Equal("Южное", list.dtGrid.Rows(0).Cells("НаименованиеЛесничества").Value)
    End Sub

    <Fact>
    Public Sub EditChangesTheValues()
        Dim list = OpenList("2")
        Contract(list, "new", "3", "1,5", "20", "5", "7", "6")
        Dim frm = Contract(list, "edit", "4")

        Assert.False(frm.cmb_Лесничество.Enabled)
        Assert.Equal({"4|1,5"}, Rows("SELECT Договор_Количество, Площадь_га FROM Лоты"))
        Assert.Equal(4, list.dtGrid.Rows(0).Cells("Договор_Количество").Value)
    End Sub

    <Fact>
    Public Sub TextOrASecondEntryIsRefused()
        Dim list = OpenList("2")
        AnswerNextMessage(DialogResult.OK)
        ' Text in the count box brings one message and writes nothing; a second new entry for the
        ' same district is also refused, so count 3 stays.
        Contract(list, "new", "три", "1", "1", "1", "1", "1")
        Assert.Empty(Rows("SELECT * FROM Аукционы"))

        Contract(list, "new", "3", "1", "1", "1", "1", "1")
        AnswerNextMessage(DialogResult.OK)
        Contract(list, "new", "4", "1", "1", "1", "1", "1")
        Assert.Equal(2, Answered.Count)
        Assert.Equal({"3"}, Rows("SELECT Договор_Количество FROM Лоты"))
    End Sub

    <Fact>
    Public Sub PeriodTwoKeepsPeriodOneRowsReadOnly()
        Contract(OpenList("2"), "new", "3", "1", "1", "1", "1", "1")
        Параметры.codePeriod = "2"
        Dim list = OpenList("2")

        AnswerNextMessage(DialogResult.OK)
        ' Once period 2 is chosen, a period 1 row refuses editing with a message captioned
        ' Редактирование and opens no contract form.
        ClickCell(list, "btnEdit", 0)
        Assert.Equal({"Редактирование"}, Answered)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is frmВводДоговор)
    End Sub
End Class
