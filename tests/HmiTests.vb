Imports System.IO
Imports System.Text
Imports Arduino_Ethernet_Modbus_OPC
Imports Xunit

''' <summary>The OPC server stand-in, started once for the HMI's tests.</summary>
Public Class OpcServerFixture
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds this fixture once for the whole HmiTests class, so items set by one test stay
    ''' on the server for the tests after it.
    ''' </summary>
    Public ReadOnly Server As Process = Start("mono", "OpcServer.exe")
    ''' <summary>
    ''' Written as UTF-8 without a byte-order mark, matching the UTF-8 reader on the server's
    ''' console, so accented item names such as Señal Analógica arrive as typed.
    ''' </summary>
    Public ReadOnly Console As New StreamWriter(Server.StandardInput.BaseStream, New UTF8Encoding(False)) With {.AutoFlush = True}

    Public Sub New()
        ' Consumes the banner, which the server prints only after its listener has started, so
        ' Printed sees only echoed writes and the form can already connect.
        Server.StandardOutput.ReadLine()
    End Sub

    ''' <summary>The next write that the server printed, Nothing after 5 s.</summary>
    Public Function Printed() As String
        ' The 5 s wait turns a write that never arrives into Nothing, which fails the Equal,
        ' instead of blocking the test.
        Dim line = Server.StandardOutput.ReadLineAsync()
        Return If(line.Wait(5000), line.Result, Nothing)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
    End Sub
End Class

Public Class HmiTests
    Implements IClassFixture(Of OpcServerFixture), IDisposable

    ''' <summary>
    ''' The server stores each item under the whole text before "=", so every line typed on its
    ''' console carries this prefix.
    ''' </summary>
    Private Const Item = "Arduino.Arduino_Ethernet."
    Private ReadOnly opc As OpcServerFixture
    ''' <summary>
    ''' xUnit makes a new HmiTests for each test, so each test gets its own Form1, disposed again in
    ''' Dispose.
    ''' </summary>
    Private ReadOnly form As New Form1

    Public Sub New(ByVal opc As OpcServerFixture)
        Me.opc = opc
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    <Fact>
    Public Sub LoadOpensTheScreenAndStartsPolling()
        Assert.Equal("HMI Arduino Ethernet Shield .NET", form.Text)
        Assert.True(form.Timer1.Enabled)
        Assert.Equal(100, form.Timer1.Interval)
    End Sub

    <Fact>
    Public Sub EachTickShowsTheItemsOfTheBoard()
        opc.Console.WriteLine(Item & "Señal Analógica=700")
        opc.Console.WriteLine(Item & "temperatura=23.5")
        opc.Console.WriteLine(Item & "_System._DeviceId=Arduino_Ethernet")
        opc.Console.WriteLine(Item & "_System._Enabled=True")
        opc.Console.WriteLine(Item & "Boton=True")
        ' Boton is typed last, and only the LED is awaited; the checks that follow expect the
        ' items typed before it to be shown by then.
        Assert.True(WaitFor(Function() form.Led1.Value))
        ' The server answers with text, and DataSocketData.Value turns "700" into the Double 700.
        Assert.Equal(700, form.Tank1.Value)
        Assert.Equal("23.5", form.lbltmp.Text)
        Assert.Equal(23.5, form.Thermometer1.Value)
        Assert.Equal("Arduino_Ethernet", form.lblIP.Text)
        Assert.Equal("True", form.lblsts.Text)
        Assert.Equal("True", form.TextBox1.Text)
        opc.Console.WriteLine(Item & "Boton=False")
        Assert.True(WaitFor(Function() Not form.Led1.Value))
        Assert.Equal("False", form.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub SwitchWritesTheOutputOnAndOff()
        ' Setting Value directly raises StateChanged just as a press would, so no mouse event is
        ' needed.
        form.Switch1.Value = True
        Assert.Equal("True", form.TextBox2.Text)
        Assert.Equal(Item & "led_salida=True", opc.Printed())
        form.Switch1.Value = False
        Assert.Equal("False", form.TextBox2.Text)
        Assert.Equal(Item & "led_salida=False", opc.Printed())
    End Sub

    <Fact>
    Public Sub SlideWritesItsValueAsText()
        ' 128 is already whole, so it is unchanged whether or not the slide's CoercionMode rounds.
        form.Slide1.Value = 128
        Assert.Equal("128", form.TextBox3.Text)
        Assert.Equal(Item & "Salida_PWM=128", opc.Printed())
    End Sub
End Class
