' Stand-in for Sysinternals SDelete, which is not on this machine: overwrites the file it is
' given with random bytes (-p N passes, default 1), then deletes it. Other switches (-q,
' -accepteula, -nobanner) are accepted and ignored.
'   mono sdelete.exe [-p N] <file>
Imports System
Imports System.IO

Module Program

    Function Main(args As String()) As Integer
        Dim passes As Integer = 1
        Dim target As String = ""
        Dim i As Integer = 0
        While i < args.Length
            If args(i).ToLower() = "-p" AndAlso i + 1 < args.Length Then
                passes = Integer.Parse(args(i + 1))
                i += 1
            ElseIf Not args(i).StartsWith("-") Then
                target = args(i)
            End If
            i += 1
        End While
        If Not File.Exists(target) Then
            Console.Error.WriteLine("sdelete: no such file: " & target)
            Return 1
        End If
        Dim rnd As New Random()
        Using fs As New FileStream(target, FileMode.Open, FileAccess.Write)
            Dim buffer(65535) As Byte
            For p As Integer = 1 To passes
                fs.Position = 0
                Dim left As Long = fs.Length
                While left > 0
                    rnd.NextBytes(buffer)
                    Dim n As Integer = CInt(Math.Min(left, buffer.Length))
                    fs.Write(buffer, 0, n)
                    left -= n
                End While
                fs.Flush(True)
            Next
        End Using
        File.Delete(target)
        Console.WriteLine("sdelete: " & target & " overwritten " & passes & " time(s) and deleted")
        Return 0
    End Function

End Module
