Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh database per test, made from the schema that ships with the program, and the choices
''' of the main window (subject 01, district 00, year 2020, period 1).
''' </summary>
Public MustInherit Class TestDb
    Implements IDisposable

    Protected ReadOnly dbPath As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")

    Protected Sub New()
        Exec(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "БД_13_2_ОИП.sql")))
        Параметры.strBD = dbPath
        Параметры.codeSub = "01"
        Параметры.codeLes = "00"
        Параметры.codeYear = "2020"
        Параметры.codePeriod = "1"
    End Sub

    Protected Sub Exec(sql As String)
        Using cn As New SqliteConnection("Data Source=" & dbPath), cmd As New SqliteCommand(sql, cn)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The rows of a query as "a|b|c" lines.</summary>
    Protected Function Rows(sql As String) As List(Of String)
        Dim result As New List(Of String)
        Using cn As New SqliteConnection("Data Source=" & dbPath), cmd As New SqliteCommand(sql, cn)
            cn.Open()
            Using r = cmd.ExecuteReader()
                While r.Read()
                    result.Add(String.Join("|", Enumerable.Range(0, r.FieldCount).Select(Function(i) Convert.ToString(r.GetValue(i)))))
                End While
            End Using
        End Using
        Return result
    End Function

    ''' <summary>An auction as the auction form saves it, with its lots (number and district).</summary>
    Protected Sub AddAuction(les As String, day As Integer, num As String, ParamArray lots() As String)
        Dim key = String.Format("'2020', '1', '01', '{0}', '2020-03-{1:00} 00:00:00', '{2}'", les, day, num)
        Exec(String.Format("INSERT INTO Аукционы VALUES ({0}, '{1}');", key, String.Join(",", lots.Select(Function(l) l.Split(":"c)(0)))))
        For Each l In lots
            Exec(String.Format("INSERT INTO Лоты (Год, Период, КодСубъектаРФ, КодЛесничестваАук, Аукцион_Дата, Аукцион_Номер, Лот_Номер, КодЛесничества) " +
                               "VALUES ({0}, {1}, '{2}');", key, l.Split(":"c)(0), l.Split(":"c)(1)))
        Next
    End Sub

    ''' <summary>Answers the next message box with the given button; its caption is kept in Answered.</summary>
    Protected Answered As New List(Of String)
    Private ReadOnly answerTimers As New List(Of Timer)
    Protected Sub AnswerNextMessage(answer As DialogResult)
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    If f.GetType().Name = "MessageBoxForm" Then
                                        tm.Stop()
                                        Answered.Add(f.Text)
                                        f.DialogResult = answer
                                        Exit For
                                    End If
                                Next
                            End Sub
        answerTimers.Add(tm)
        tm.Start()
    End Sub

    ''' <summary>Opens the list as the main window does, through its button.</summary>
    Protected Function OpenList(mode As String) As frmАукционы
        Dim main As New frmГлавная()
        main.Show()
        main.txt_КодСубъекта.Text = Параметры.codeSub
        main.txt_КодЛесничества.Text = Параметры.codeLes
        main.txt_Год.Text = Параметры.codeYear
        main.cmb_Период.Text = Параметры.codePeriod
        Параметры.codeSub = "" : Параметры.codeLes = "" : Параметры.codeYear = "" : Параметры.codePeriod = ""
        If mode = "1" Then main.btn_Аукционы.PerformClick() Else main.btn_Договоры.PerformClick()
        Return GlobalVariables.frmAuk_
    End Function

    ''' <summary>A click in the list's grid, as the user makes it, and what it leaves for later.</summary>
    Protected Sub ClickCell(list As frmАукционы, column As String, row As Integer)
        GetType(frmАукционы).GetMethod("dtGrid_CellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(list, {list.dtGrid, New DataGridViewCellEventArgs(list.dtGrid.Columns(column).Index, row)})
        Application.DoEvents()
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        answerTimers.ForEach(Sub(tm) tm.Dispose())
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        GC.Collect()
        GC.WaitForPendingFinalizers()
        IO.File.Delete(dbPath)
    End Sub
End Class
