Public Class Form1Tests
    <Fact>
    Public Sub StartsAndClosesWithoutAnException()
        Dim thrown As Exception = Nothing
        Dim record As Threading.ThreadExceptionEventHandler = Sub(s, e)
                                                                  thrown = e.Exception
                                                                  Application.ExitThread()
                                                              End Sub
        AddHandler Application.ThreadException, record
        Dim form As New Form1()
        Dim shown As Boolean
        AddHandler form.Shown, Sub()
                                   shown = True
                                   form.Close()
                               End Sub
        Application.Run(form)
        RemoveHandler Application.ThreadException, record
        Assert.True(shown)
        Assert.Null(thrown)
    End Sub

End Class
