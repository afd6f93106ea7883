Imports ORiN2.interop.CAO

Public Class Form1
    Private eng As CaoEngine
    Private ctrl As CaoController
    Private file As CaoFile

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        eng = New CaoEngine()
        ' Connects a controller through the first workspace using the OpenCV provider, and then
        ' opens the "image" file with ID=1, which Button1_Click queries.
        ctrl = eng.Workspaces.Item(0).AddController("sample", "CaoProv.OpenCV", Nothing, Nothing)
        file = ctrl.AddFile("image", "ID=1")
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the three COM references that were created in Form1_Load when the form closes.
        Runtime.InteropServices.Marshal.ReleaseComObject(eng)
        Runtime.InteropServices.Marshal.ReleaseComObject(ctrl)
        Runtime.InteropServices.Marshal.ReleaseComObject(file)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim i As Integer
        Dim max As Double
        Dim height As Long
        Dim g As Graphics

        ' ヒストグラムの情報を取得
        Dim hist() As Double = file.Execute("CalcHistEx", 256)

        ' 頻度の最大値を求める
        For i = 0 To 255
            ' max starts at 0, so it stays 0 when every count is zero.
            If (max < hist(i)) Then
                max = hist(i)
            End If
        Next

        ' The null-conditional skips disposal on the first click; on later clicks, each old bitmap
        ' is freed before it is replaced.
        PictureBox1.Image?.Dispose()
        PictureBox1.Image = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        g = Graphics.FromImage(PictureBox1.Image)
        Dim pen As New System.Drawing.Pen(System.Drawing.Color.Black, 2)

        ' 表示を初期化
        g.Clear(PictureBox1.BackColor)

        ' Bin i becomes column x = i, growing upward from the bottom edge, because y increases
        ' downward.
        For i = 0 To 255
            ' Scales each bar so the tallest fills the box: with a height of 180 and a max of 200,
            ' a count of 50 gives 45 pixels, rounded to a whole Long.
            height = hist(i) * PictureBox1.Height / max

            ' ヒストグラムを描写
            g.DrawLine(pen, i, PictureBox1.Height, i, PictureBox1.Height - height)
        Next i
        ' The bitmap stays owned by PictureBox1 until the next click disposes it.
        pen.Dispose()
        g.Dispose()

    End Sub
End Class
