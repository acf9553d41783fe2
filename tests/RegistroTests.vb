Imports System.IO
Imports Arduino_SQL_Server_Registro
Imports Xunit

''' <summary>The SQL Server stand-in on a new database in a folder of its own, which is also where
''' the Arduino stand-in links COM16; started once for the data logger's tests.</summary>
Public Class SqlServerFixture
    Implements IDisposable

    Public ReadOnly Server As Process

    Public Sub New()
        ' Each run gets a fresh random temporary folder as its current directory; with one
        ' argument the server builds prueba2.db there from measurements.sql, and Dispose deletes
        ' the whole folder.
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Server = Start("mono", "SqlServer.exe", "measurements.sql")
        ' The banner is printed only after the listener has started, so the form's first
        ' connection is not refused.
        Server.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
        ' Waiting for the exit before deleting the folder makes sure the killed server no longer
        ' holds the database file.
        Server.WaitForExit()
        Directory.Delete(Environment.CurrentDirectory, True)
    End Sub
End Class

Public Class RegistroTests
    Implements IClassFixture(Of SqlServerFixture), IDisposable

    ''' <summary>
    ''' A new board process runs for each test, because xUnit creates RegistroTests anew for every
    ''' test; the path is relative to the temporary folder.
    ''' </summary>
    Private ReadOnly arduino As Process = Start("bash", "../../../../stubs/serial/arduino.sh")
    Private ReadOnly form As Form1

    Public Sub New(ByVal database As SqlServerFixture)
        ' Frames take the form "temperature humidity pressure."; this first one is the reading
        ' that later tests expect, 23.50 and 45.10.
        arduino.StandardInput.WriteLine("23.50 45.10 1013.")
        Assert.True(WaitFor(Function() File.Exists("COM16")))
        form = New Form1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        arduino.StandardInput.Close()
        ' Closing standard input ends the board, and waiting for COM16 to disappear keeps the next
        ' test from finding a stale link.
        Assert.True(WaitFor(Function() Not File.Exists("COM16")))
    End Sub

    Private Function LastRow() As Object()
        ' Reads the last row of the table bound to the grid; an empty table would make the index
        ' -1 and throw.
        Dim rows = CType(form.data.DataSource, DataTable).Rows
        Return rows(rows.Count - 1).ItemArray
    End Function

    <Fact>
    Public Sub LoadFillsTheGridOpensTheBoardAndStartsReading()
        ' The row is inserted before Show, so the grid filled on Load must already contain it.
        Assert.True(form.Insertar(21.5, 40.25))
        form.Show()
        Assert.Equal(New Object() {21.5, 40.25}, LastRow())
        Assert.True(form.SerialPort1.IsOpen)
        Assert.True(form.timerlectura.Enabled)
    End Sub

    <Fact>
    Public Sub EachTickSplitsTheFrameIntoTemperatureAndHumidity()
        form.Show()
        arduino.StandardInput.WriteLine("19.75 61.20 1009.")
        Assert.True(WaitFor(Function() form.txttemp.Text = "19.75"))
        Assert.Equal("61.20", form.txthum.Text)
    End Sub

    <Fact>
    Public Sub AFrameSplitAcrossTicksIsSplitOnceItsLineEnds()
        ' The scripted board is replaced by a bare socat pseudo-terminal, so the test itself
        ' decides where a frame breaks.
        arduino.StandardInput.Close()
        Assert.True(WaitFor(Function() Not File.Exists("COM16")))
        Dim board = Process.Start(New ProcessStartInfo("socat", "- PTY,link=COM16,raw,echo=0") With {
            .UseShellExecute = False, .RedirectStandardInput = True})
        Assert.True(WaitFor(Function() File.Exists("COM16")))
        form.Show()
        board.StandardInput.Write("19.75 61")
        board.StandardInput.Flush()
        ' Waiting for bytes to arrive and then for the form to drain them makes a tick read "19.75
        ' 61" on its own before the rest is sent.
        Assert.True(WaitFor(Function() form.SerialPort1.BytesToRead > 0))
        Assert.True(WaitFor(Function() form.SerialPort1.BytesToRead = 0))
        board.StandardInput.Write(".20 1009." & vbCrLf)
        board.StandardInput.Flush()
        Assert.True(WaitFor(Function() form.txttemp.Text = "19.75"))
        Assert.Equal("61.20", form.txthum.Text)
        board.StandardInput.Close()
    End Sub

    <Fact>
    Public Sub GuardarDatosStoresTheReadingEveryTenSecondsUntilUnticked()
        form.Show()
        Assert.True(WaitFor(Function() form.txttemp.Text = "23.50"))
        form.chkguardarDatos.Checked = True
        ' The wait is 12 s because a reading is stored only every ten seconds.
        Assert.True(WaitFor(Function() form.lblmensajeguardado.Text = "Lectura guardada...", 12))
        Assert.Equal(New Object() {23.5, 45.1}, LastRow())
        ' After a store the grid scrolls so that its last row is the first one displayed.
        Assert.Equal(form.data.Rows.Count - 1, form.data.FirstDisplayedScrollingRowIndex)
        form.chkguardarDatos.Checked = False
        Assert.False(form.timerinsertardatos.Enabled OrElse form.Timer1.Enabled)
        Assert.Equal("", form.lblmensajeguardado.Text)
    End Sub

    <Fact>
    Public Sub ConsultaShowsWhatWasStoredSinceLoad()
        form.Show()
        Assert.True(form.Insertar(30.25, 70.5))
        form.Button1.PerformClick()
        Assert.Equal(New Object() {30.25, 70.5}, LastRow())
    End Sub

    <Fact>
    Public Sub ConsultaEmptiesTheGridWhenTheDatabaseIsOutOfReach()
        form.Show()
        Dim settings = Global.Arduino_SQL_Server_Registro.My.MySettings.Default
        Dim reachable = settings.prueba2ConnectionString
        ' Port 1 on loopback refuses the connection at once, and the timeout of one second bounds
        ' the attempt; the shared default settings are restored in Finally so later tests reach
        ' the database again.
        settings("prueba2ConnectionString") = "Data Source=127.0.0.1,1;Connect Timeout=1"
        Try
            form.Button1.PerformClick()
        Finally
            settings("prueba2ConnectionString") = reachable
        End Try
        Assert.Null(form.data.DataSource)
        Assert.Equal(0, form.data.Rows.Count)
    End Sub
End Class
