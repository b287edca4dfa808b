' Stands in for the master-file download site (as an HTTP proxy: …/downloadMenu/bFile, zFile) and the postal-code web service (/zip?zip=).
Imports System.IO.Compression
Imports System.Net
Imports System.Net.Sockets

Module WebStub

    Private strDataDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")

    Sub Main(ByVal args As String())
        Dim objListener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        objListener.Start()
        Console.WriteLine("WebStub listening on 127.0.0.1:" & args(0))
        Do
            Using objClient As TcpClient = objListener.AcceptTcpClient()
                Try
                    Answer(objClient.GetStream())
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal objStream As NetworkStream)
        Dim objReader As New StreamReader(objStream, Encoding.ASCII)
        Dim strTarget As String = objReader.ReadLine().Split(" "c)(1)
        Do While objReader.ReadLine() <> "" : Loop
        Console.WriteLine("GET " & strTarget)
        Dim objUri As New Uri(New Uri("http://127.0.0.1/"), strTarget)
        Dim bytBody As Byte() = Nothing
        Dim strType As String = "application/zip"
        If objUri.AbsolutePath.EndsWith("/downloadMenu/bFile") Then
            bytBody = Make_Zip("b_stub.txt")
        ElseIf objUri.AbsolutePath.EndsWith("/downloadMenu/zFile") Then
            bytBody = Make_Zip("z_stub.txt")
        ElseIf objUri.AbsolutePath = "/zip" Then
            strType = "text/plain; charset=utf-8"
            bytBody = Encoding.UTF8.GetBytes(Find_Zip(Uri.UnescapeDataString(objUri.Query.Replace("?zip=", "")).Replace("-", "")))
        End If
        Dim strStatus As String = If(bytBody Is Nothing, "404 Not Found", "200 OK")
        If bytBody Is Nothing Then bytBody = Encoding.ASCII.GetBytes("not found") : strType = "text/plain"
        Dim bytHead As Byte() = Encoding.ASCII.GetBytes("HTTP/1.0 " & strStatus & vbCrLf & "Content-Type: " & strType & vbCrLf &
            "Content-Length: " & bytBody.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        objStream.Write(bytHead, 0, bytHead.Length)
        objStream.Write(bytBody, 0, bytBody.Length)
    End Sub

    ' The master file is kept as UTF-8 here and served as Shift_JIS, zipped, as the real site does.
    Private Function Make_Zip(ByVal strName As String) As Byte()
        Dim bytText As Byte() = Encoding.GetEncoding(932).GetBytes(File.ReadAllText(Path.Combine(strDataDir, strName), Encoding.UTF8))
        Using objMem As New MemoryStream()
            Using objZip As New ZipArchive(objMem, ZipArchiveMode.Create, True)
                Using objEntry As Stream = objZip.CreateEntry(strName).Open()
                    objEntry.Write(bytText, 0, bytText.Length)
                End Using
            End Using
            Return objMem.ToArray()
        End Using
    End Function

    ' zip.txt lines: code,prefecture,city,town; answers one joined address per line for the code.
    Private Function Find_Zip(ByVal strCode As String) As String
        Dim objResult As New StringBuilder()
        For Each strLine As String In File.ReadAllLines(Path.Combine(strDataDir, "zip.txt"), Encoding.UTF8)
            Dim strFields As String() = strLine.Split(","c)
            If strFields(0) = strCode Then objResult.Append(strFields(1) & strFields(2) & strFields(3) & vbLf)
        Next
        Return objResult.ToString()
    End Function

End Module
