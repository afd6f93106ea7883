' Stand-in for the part of COM that Form1 calls on closing. Mono refuses the real
' Marshal.ReleaseComObject on the stand-in's managed objects ("Value must be a Com object"), so
' Form1's Runtime.InteropServices.Marshal binds here, before the System import. It answers the
' references left: none.
Namespace Runtime.InteropServices
    Public Module Marshal
        Public Function ReleaseComObject(ByVal o As Object) As Integer
            Return 0
        End Function
    End Module
End Namespace
