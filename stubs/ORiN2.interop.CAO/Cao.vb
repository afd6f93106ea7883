' Stand-in for the vision engine's COM interop assembly (ORiN2.interop.CAO): the engine, its
' OpenCV provider and the camera can't be had here. It serves only what Form1 calls; the camera's
' picture is the file that the environment variable CAO_IMAGE names, read anew at each Execute.
Namespace ORiN2.interop.CAO
    Public Class CaoEngine
        Public ReadOnly Property Workspaces As New CaoWorkspaces()
    End Class

    Public Class CaoWorkspaces
        Public Function Item(ByVal index As Object) As CaoWorkspace
            Return New CaoWorkspace()
        End Function
    End Class

    Public Class CaoWorkspace
        Public Function AddController(ByVal name As String, ByVal provider As String, ByVal machine As String, ByVal options As String) As CaoController
            Return New CaoController()
        End Function
    End Class

    Public Class CaoController
        Public Function AddFile(ByVal name As String, ByVal options As String) As CaoFile
            Return New CaoFile()
        End Function
    End Class

    Public Class CaoFile
        ' "CalcHistEx": the picture's gray levels (0.299 R + 0.587 G + 0.114 B) counted into bins.
        Public Function Execute(ByVal command As String, ByVal bins As Integer) As Object
            Dim hist(bins - 1) As Double
            Using picture As New Bitmap(Environment.GetEnvironmentVariable("CAO_IMAGE"))
                For y As Integer = 0 To picture.Height - 1
                    For x As Integer = 0 To picture.Width - 1
                        Dim c As Color = picture.GetPixel(x, y)
                        Dim gray As Integer = CInt(0.299 * c.R + 0.587 * c.G + 0.114 * c.B)
                        hist(gray * bins \ 256) += 1
                    Next
                Next
            End Using
            Return hist
        End Function
    End Class
End Namespace
