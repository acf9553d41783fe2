' Stand-in for National Instruments' DataSocket, which no registry serves: it reads and writes the
' one item that its Url names on the OPC server stand-in (stubs/OpcServer), a line a request on
' TCP port 4840 of the Url's host. With no server, Data.Value is Nothing and writes are dropped.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Net.Sockets

Namespace Net

    <Flags()> Public Enum AccessMode
        Read = 1
        Write = 2
        AutoUpdate = 4
    End Enum

    Public Class DataSocket
        Inherits Component
        Implements ISupportInitialize

        Private client As TcpClient
        Private reader As StreamReader
        Private writer As StreamWriter

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
            Data = New DataSocketData(Me)
        End Sub

        Public Property AccessMode As AccessMode
        Public Property Url As String
        Public ReadOnly Property Data As DataSocketData

        ''' <summary>The OPC item: what follows the server's name in the Url.</summary>
        Friend ReadOnly Property Item As String
            Get
                Return Url.Substring(Url.LastIndexOf("/"c) + 1)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>Connects to the item once the designer has set the Url.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Exchange(Item)
        End Sub

        ''' <summary>Sends "item" to read or "item=value" to write; the server answers with the
        ''' item's value, an empty line for an item it does not have.</summary>
        Friend Function Exchange(ByVal request As String) As String
            Try
                If client Is Nothing Then
                    client = New TcpClient(New Uri(Url).Host, 4840)
                    reader = New StreamReader(client.GetStream())
                    writer = New StreamWriter(client.GetStream()) With {.AutoFlush = True}
                End If
                writer.WriteLine(request)
                Dim answer = reader.ReadLine()
                If answer IsNot Nothing Then Return answer
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is SocketException
            End Try
            If client IsNot Nothing Then client.Close()
            client = Nothing
            Return Nothing
        End Function
    End Class

    Public Class DataSocketData
        Private ReadOnly socket As DataSocket

        Friend Sub New(ByVal socket As DataSocket)
            Me.socket = socket
        End Sub

        ''' <summary>The item's value on the server, as Boolean, Double or text.</summary>
        Public Property Value As Object
            Get
                Dim text = socket.Exchange(socket.Item)
                Dim flag As Boolean, number As Double
                If String.IsNullOrEmpty(text) Then Return Nothing
                If Boolean.TryParse(text, flag) Then Return flag
                If Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, number) Then Return number
                Return text
            End Get
            Set(ByVal value As Object)
                socket.Exchange(socket.Item & "=" & Convert.ToString(value, CultureInfo.InvariantCulture))
            End Set
        End Property
    End Class

End Namespace
