Public Class Form1Tests
    ' Points the stand-in's camera at a one-row picture of these gray levels.
    Private Shared Sub UsePicture(ByVal ParamArray levels() As Integer)
        ' The temp file is created empty and Save overwrites it with PNG data.
        Dim path As String = IO.Path.GetTempFileName()
        Using picture As New Bitmap(levels.Length, 1)
            For x As Integer = 0 To levels.Length - 1
                picture.SetPixel(x, 0, Color.FromArgb(levels(x), levels(x), levels(x)))
            Next
            picture.Save(path, Imaging.ImageFormat.Png)
        End Using
        Environment.SetEnvironmentVariable("CAO_IMAGE", path)
    End Sub

    <Fact>
    Public Sub StartsAndClosesWithoutAnException()
        Dim thrown As Exception = Nothing
        ' Ending the thread's loop makes Application.Run return, so the test cannot hang after a
        ' failure.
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
        ' ThreadException is shared across the application, so the handler is removed before other
        ' tests run.
        RemoveHandler Application.ThreadException, record
        Assert.True(shown)
        Assert.Null(thrown)
    End Sub

    <Fact>
    Public Sub HistogramDrawsThePicturesCountsAndKeepsThem()
        Using form As New Form1()
            form.Show()
            Dim box As PictureBox = form.PictureBox1
            ' The box's background color is what a pixel should be wherever no bar is drawn.
            Dim black As Integer = Color.Black.ToArgb(), blank As Integer = box.BackColor.ToArgb()
            ' Gray 60 counts twice and 120 once, so the test expects column 60 black up to row 0
            ' and column 120 black only to about half height.
            UsePicture(60, 120, 60)
            form.Button1.PerformClick()
            Dim chart As Bitmap = box.Image
            Assert.Equal(black, chart.GetPixel(60, 0).ToArgb())
            Assert.Equal(black, chart.GetPixel(120, box.Height \ 2 + 1).ToArgb())
            Assert.Equal(blank, chart.GetPixel(120, box.Height \ 2 - 2).ToArgb())
            Assert.Equal(blank, chart.GetPixel(180, box.Height - 1).ToArgb())

            UsePicture(180)
            form.Button1.PerformClick()
            chart = box.Image
            Assert.Equal(black, chart.GetPixel(180, 0).ToArgb())
            ' Column 60 must be blank again, so the new chart replaces the old bars.
            Assert.Equal(blank, chart.GetPixel(60, box.Height - 1).ToArgb())
        End Using
    End Sub
End Class
