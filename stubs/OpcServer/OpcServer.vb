' Stand-in for the OPC server and the Arduino Ethernet board behind it, a server that commands a
' device: it keeps the items by name for the HMI's DataSockets on 127.0.0.1 port 4840. Each
' "item=value" line typed on its console sets an item as the board would, and each write that the
' HMI sends is printed. An item holds what was last written to it.
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module OpcServer
    Private ReadOnly items As New ConcurrentDictionary(Of String, String)

    Sub Main()
        Dim listener As New TcpListener(IPAddress.Loopback, 4840)
        listener.Start()
        Dim accepting As New Thread(
            Sub()
                Do
                    Dim client = listener.AcceptTcpClient()
                    Dim worker As New Thread(Sub() Serve(client)) With {.IsBackground = True}
                    worker.Start()
                Loop
            End Sub) With {.IsBackground = True}
        accepting.Start()
        Console.WriteLine("OPC stand-in on 127.0.0.1:4840; type item=value to set an item")
        Dim typed As New StreamReader(Console.OpenStandardInput(), Encoding.UTF8)
        Dim line = typed.ReadLine()
        Do While line IsNot Nothing
            Store(line)
            line = typed.ReadLine()
        Loop
    End Sub

    ''' <summary>Answers each line, "item" or "item=value", with the item's value.</summary>
    Private Sub Serve(ByVal client As TcpClient)
        Using reader As New StreamReader(client.GetStream()), writer As New StreamWriter(client.GetStream()) With {.AutoFlush = True}
            Dim line = reader.ReadLine()
            Do While line IsNot Nothing
                If line.Contains("=") Then Console.WriteLine(line)
                Dim value As String = Nothing
                items.TryGetValue(Store(line), value)
                writer.WriteLine(value)
                line = reader.ReadLine()
            Loop
        End Using
    End Sub

    Private Function Store(ByVal line As String) As String
        Dim parts = line.Split(New Char() {"="c}, 2)
        If parts.Length = 2 Then items(parts(0)) = parts(1)
        Return parts(0)
    End Function
End Module
