''' <summary>
''' Main window: the subject, district, year and period to work with, and the two lists.
''' </summary>
Public Class frmГлавная

    Private Sub frmГлавная_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = Параметры.appProject & Параметры.Version
        lbl_Организация.Text = Параметры.strНадписьОбОрганизации
        txt_Год.Text = Параметры.tmp_Год
        cmb_Период.SelectedIndex = 0
    End Sub

    Private Sub btn_Аукционы_Click(sender As Object, e As EventArgs) Handles btn_Аукционы.Click
        m_ОткрытьСписок("1")
    End Sub

    Private Sub btn_Договоры_Click(sender As Object, e As EventArgs) Handles btn_Договоры.Click
        m_ОткрытьСписок("2")
    End Sub

    Private Sub m_ОткрытьСписок(modeCont As String)
        'Открывает список аукционов (modeCont = "1") или договоров для собственных нужд ("2")
        Параметры.codeSub = txt_КодСубъекта.Text
        Параметры.codeLes = txt_КодЛесничества.Text
        Параметры.codeYear = txt_Год.Text
        Параметры.codePeriod = cmb_Период.Text

        Dim frm_ As New frmАукционы()
        frm_.modeCont = modeCont
        GlobalVariables.frmAuk_ = frm_
        frm_.Show()
    End Sub

End Class
