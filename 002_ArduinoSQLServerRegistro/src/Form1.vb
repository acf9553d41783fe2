Imports System.Data.SqlClient
Public Class Form1

    Private cadena As String

    'Cargar la lectura de datos durante la carga del formulario
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        data.DataSource = Extraerlecturas().Tables("measurements")

        ' APERTURA DEL PUERTO SERIAL
        Try
            SerialPort1.Open()

            'ACTIVAR TEMPORIZADOR
            timerlectura.Enabled = True
        Catch ex As System.Exception
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

    'VERIFICA SI LLEGAN DATOS EN EL SERIAL
    Private Sub timerlectura_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerlectura.Tick
        Dim temperatura As String, humedad As String, presion As String
        ' What is buffered joins what the last tick left; only the last frame that a line end
        ' closes is split, and the text after it waits for the next tick.
        cadena &= SerialPort1.ReadExisting
        Dim tramas() As String = Split(cadena, vbLf)
        cadena = tramas(tramas.Length - 1)
        If tramas.Length < 2 Then Exit Sub
        Dim trama As String = tramas(tramas.Length - 2)

        'SEPARACIÓN DE LA VARIABLE DE ENTRADA EN LAS DISTINTAS VARIABLES DE ENTRADA HUMEDAD; TEMPERATURA Y PRESION
        temperatura = Mid(trama, 1, 5)
        ' Fixed-width frame: temperature is in characters 1-5, humidity in 7-11 and a third field
        ' in 13-17, with characters 6 and 12 skipped as separators. Mid returns a shorter or empty
        ' string when the data is short, never an error.
        humedad = Mid(trama, 7, 5)
        presion = Mid(trama, 13, 5)
        txttemp.Text = temperatura.Trim
        txthum.Text = humedad.Trim


    End Sub

    'BASE DE DATOS
    Function Insertar(ByVal temp As Double, ByVal hum As Double) As Boolean
        Dim CNX As New SqlClient.SqlConnection
        CNX.ConnectionString = My.Settings.prueba2ConnectionString
        Dim cmd As New System.Data.SqlClient.SqlCommand("INSERT INTO measurements(temp,hum) VALUES(@temp,@hum)", CNX)
        cmd.Parameters.AddWithValue("@temp", temp)
        cmd.Parameters.AddWithValue("@hum", hum)
        Try
            CNX.Open()
            cmd.ExecuteNonQuery()
            CNX.Close()
            Return True
        Catch ex As System.Exception
            ' The caller also shows a message on False, so a failed insert opens two dialogs.
            MsgBox(ex.Message, vbExclamation)
            CNX.Close()
            Return False
        End Try

    End Function


    'GUARDAR DATOS
    Private Sub timerinsertardatos_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerinsertardatos.Tick
        ' Val reads only a leading number with "." as the decimal point. Empty or non-numeric text
        ' becomes 0, and 0 is stored.
        Dim temperatura As Double = Val(txttemp.Text)
        Dim humedad As Double = Val(txthum.Text)

        ' INSERTAR EN LA BASE DE DATOS
        If (Insertar(temperatura, humedad)) Then
            lblmensajeguardado.Text = "Lectura guardada..."
        Else
            MsgBox("Los datos no se guardaron", vbExclamation, "Error de lectura")
        End If

        'ACTUALIZAR MEDICIONES EN EL DATAGRID
        data.DataSource = Extraerlecturas().Tables("measurements")
        ' Skips scrolling on an empty grid, where index -1 would be invalid.
        If data.Rows.Count > 0 Then
            data.FirstDisplayedScrollingRowIndex() = data.Rows.Count - 1
        End If

    End Sub

    ''' <summary>
    ''' Starts together with the save timer. At 9500 against 10000 ms, each clear comes 500 ms
    ''' earlier after its save.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        lblmensajeguardado.Text = ""

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        data.DataSource = Extraerlecturas().Tables("measurements")

    End Sub

    'EXTRACCIÓN DE LECTURAS
    Function Extraerlecturas() As DataSet

        Dim retor As New DataSet
        Dim conexion As New SqlClient.SqlConnection
        conexion.ConnectionString = My.Settings.prueba2ConnectionString
        Dim adaptador As New SqlDataAdapter("select * from measurements", conexion)

        Try
            conexion.Open()
            adaptador.Fill(retor, "measurements")
            conexion.Close()
            Return retor
        Catch ex As System.Exception

            conexion.Close()
            ' On failure the DataSet has no "measurements" table, so callers bind the grid to
            ' Nothing and it empties.
            Return retor

        End Try

    End Function

    'DESACTIVAR EL TEMPORIZADOR AL DESMARCAR CHECKBOX
    Private Sub chkguardarDatos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkguardarDatos.CheckedChanged
        If (chkguardarDatos.Checked = True) Then
            timerinsertardatos.Enabled = True
            Timer1.Enabled = True
        Else
            timerinsertardatos.Enabled = False
            lblmensajeguardado.Text = ""
            Timer1.Enabled = False
        End If
    End Sub

End Class
