' Stand-in for the 3CX phone system's hotel (PMS) link: a TCP server on 127.0.0.1.
' Link: the hotel program connects and both sides speak the same framing: ENQ asks to send and is
' answered ACK; a frame STX text ETX is answered ACK when taken, NACK when refused. A frame's text is
' a 3-letter function (CHK NAM WKP DND MR  MW  RST STS MNB), its values, and the extension in its
' last 5 characters (space padded). Taken frames are kept per extension (function -> values).
' Control: a connection whose first byte is a letter sends command lines and gets one line back:
'   STS <ext> <status>                    the maid status dialled on a room phone, sent to the links
'   MNB <ext> <qty> <code> [<qty> <code>]  minibar items taken, sent to the links
'   STATE <ext>                           what the hotel program has told about that extension
' STS and MNB answer "ACK n" with the number of links that took the frame.
' Usage: dotnet PhoneSystem.dll [port=27060]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program
    Const STX As Char = ChrW(2), ETX As Char = ChrW(3), ENQ As Char = ChrW(5), ACK As Char = ChrW(6), NACK As Char = ChrW(21)
    ReadOnly Functions As String() = {"CHK", "NAM", "WKP", "DND", "MR ", "MW ", "RST", "STS", "MNB"}
    ReadOnly Extensions As New Dictionary(Of Integer, SortedDictionary(Of String, String))
    ReadOnly Links As New List(Of Link)

    Class Link
        Public Stream As NetworkStream
        Public Replies As New Concurrent.BlockingCollection(Of Char)
    End Class

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 27060)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("phone system stand-in on 127.0.0.1:" & port)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Sub Serve(client As TcpClient)
        Dim link As New Link With {.Stream = client.GetStream()}
        SyncLock Links
            Links.Add(link)
        End SyncLock
        Dim frame As Text.StringBuilder = Nothing
        Try
            Dim first = link.Stream.ReadByte()
            If first >= AscW("A"c) Then
                SyncLock Links
                    Links.Remove(link)
                End SyncLock
                Control(client, ChrW(first))
                Return
            End If
            Dim b = first
            While b >= 0
                Dim c = ChrW(b)
                If frame IsNot Nothing Then
                    If c = ETX Then
                        Dim taken = Take(frame.ToString())
                        Console.WriteLine("< " & frame.ToString() & If(taken, " (ACK)", " (NACK)"))
                        link.Stream.WriteByte(If(taken, AscW(ACK), AscW(NACK)))
                        frame = Nothing
                    Else
                        frame.Append(c)
                    End If
                ElseIf c = ENQ Then
                    link.Stream.WriteByte(AscW(ACK))
                ElseIf c = STX Then
                    frame = New Text.StringBuilder
                ElseIf c = ACK OrElse c = NACK Then
                    link.Replies.Add(c)
                End If
                b = link.Stream.ReadByte()
            End While
        Catch ex As IOException
        Finally
            SyncLock Links
                Links.Remove(link)
            End SyncLock
            client.Close()
        End Try
    End Sub

    ' A frame from the hotel program: kept under its extension when function and extension are valid.
    Function Take(text As String) As Boolean
        Dim ext As Integer
        If text.Length < 8 OrElse Not Functions.Contains(text.Substring(0, 3)) OrElse Not Integer.TryParse(text.Substring(text.Length - 5).Trim(), ext) Then Return False
        SyncLock Extensions
            If Not Extensions.ContainsKey(ext) Then Extensions(ext) = New SortedDictionary(Of String, String)
            Extensions(ext)(text.Substring(0, 3).Trim()) = text.Substring(3, text.Length - 8).Trim()
        End SyncLock
        Return True
    End Function

    Sub Control(client As TcpClient, first As Char)
        Dim reader As New StreamReader(client.GetStream(), Text.Encoding.ASCII)
        Dim writer As New StreamWriter(client.GetStream(), Text.Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbLf}
        Dim line = first & reader.ReadLine()
        While line IsNot Nothing
            Dim w = line.Split(" "c, StringSplitOptions.RemoveEmptyEntries)
            Dim reply As String
            If w.Length = 3 AndAlso w(0) = "STS" Then
                reply = Send("STS" & w(2) & w(1).PadLeft(5))
            ElseIf w.Length >= 4 AndAlso w.Length Mod 2 = 0 AndAlso w(0) = "MNB" Then
                reply = Send("MNB1" & String.Concat(w.Skip(2).Select(Function(x) "*" & x)) & w(1).PadLeft(5))
            ElseIf w.Length = 2 AndAlso w(0) = "STATE" Then
                SyncLock Extensions
                    Dim ext As Integer = CInt(w(1))
                    reply = If(Extensions.ContainsKey(ext), String.Join(";", Extensions(ext).Select(Function(p) p.Key & "=" & p.Value)), "")
                End SyncLock
            Else
                reply = "ERROR unknown command"
            End If
            Console.WriteLine("> " & line & " : " & reply)
            writer.WriteLine(reply)
            line = reader.ReadLine()
        End While
        client.Close()
    End Sub

    ' Sends one frame to every link: ENQ, wait for ACK, then STX text ETX, wait for ACK (3 s each).
    Function Send(text As String) As String
        Dim taken = 0
        For Each link In SyncLockCopy()
            Try
                Dim reply As Char
                While link.Replies.TryTake(reply) : End While
                link.Stream.WriteByte(AscW(ENQ))
                If Not link.Replies.TryTake(reply, 3000) OrElse reply <> ACK Then Continue For
                Dim bytes = System.Text.Encoding.ASCII.GetBytes(STX & text & ETX)
                link.Stream.Write(bytes, 0, bytes.Length)
                If link.Replies.TryTake(reply, 3000) AndAlso reply = ACK Then taken += 1
            Catch ex As IOException
            End Try
        Next
        Return "ACK " & taken
    End Function

    Function SyncLockCopy() As List(Of Link)
        SyncLock Links
            Return Links.ToList()
        End SyncLock
    End Function
End Module
