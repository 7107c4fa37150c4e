''' <summary>
''' An error of the program's own, whose message is shown to the user.
''' </summary>
Public Class MyException
    Inherits Exception

    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
End Class
