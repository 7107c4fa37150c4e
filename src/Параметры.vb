''' <summary>
''' Global settings and shared state: the application title and version, the database file path and
''' connection-string template, shared connection and dataset objects, the codes and names of the
''' currently selected objects, and paths of auxiliary text files. Every path field is built from
''' Application.StartupPath, so it points into the executable's folder.
''' </summary>
Module Параметры
    'код раздела
    Public appProject As String = "АРМ 13-ОИП раздел 2 v."
    Public Version As String = "1.9"
    Public appCodeBD As String = "61"                                                                          ' для доступа использующих код (там же описание)

    'настройки БД
    Public nameBD As String = "БД_13_2_ОИП_1.9.mdb"
    ''' <summary>
    ''' Computed once from nameBD when the module initializes, so changing nameBD later does not
    ''' update this path.
    ''' </summary>
    Public strBD As String = Application.StartupPath & "\" & nameBD
    ''' <summary>
    ''' {0} is a String.Format placeholder for the database file path.
    ''' </summary>
    Public strConnBD As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source='{0}';Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Persist Security Info=False;"
    Public cn As New OleDb.OleDbConnection
    Public ds As New DataSet

    'код и имя выбранных объектов
    Public codeSub As String = ""
    Public codeLes As String = ""
    Public codeYear As String = ""
    Public codePeriod As String = ""        '- период не выбран
    Public numPeriod As String = ""        '- период не выбран
    Public nameSub As String = ""
    Public nameLes As String = ""

    'константы
    Public nameColumnCheck As String = "Объединить"                                                                    ' Название контрольнойколонкивсех форм загрузки для проверки суммирования

    Public listTables() As String = {"с_Вход"}

    'спецфаилы
    Public file_ОшибокКонтроля As String = Application.StartupPath & "\" & "Ошибки.txt"
    Public fileProtocol As String = Application.StartupPath & "\" & "ПротоколЗагрузки.txt"
    Public fileEmptyData As String = Application.StartupPath & "\" & "АрхивыДляПересылки\" & "Пояснительная записка.txt"
    ''' <summary>
    ''' A format template with two placeholders; {0} is the reporting party.
    ''' </summary>
    Public txtMsgEmptyData As String = "{0} сообщает, что {1} аукционы по продаже права на заключение договоров купли-продажи лесных насаждений не проводились и договоры купли-продажи лесных насаждений для собственных нужд не заключались."


    'Параметры рабочего листа
    Public cnn As New OleDb.OleDbConnection

    Public myWB = New Object 'рабочая книга
    Public myWS = New Object 'рабочий лист

    ''' <summary>
    ''' Version is read once here when the module initializes, so changing it at runtime does not
    ''' change this caption.
    ''' </summary>
    Public strНадписьОбОрганизации As String = "© ФГБУ «Brinevik», 2020 (версия " & Version & ") " & vbNewLine & "Информационная поддержка (000) 555 01 01, (000) 555 01 02" & vbNewLine & "Техническая поддержка:  (000) 555 01 03"

    Public tmp_Год As String = "2017"

End Module
