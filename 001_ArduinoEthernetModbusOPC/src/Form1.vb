' Polls several DataSocket bindings on a timer to drive a tank gauge, thermometer, labels and an
' LED, and pushes user input back through other DataSockets. Reading happens only in Timer1_Tick,
' while writing happens immediately in the switch and slider event handlers.
Imports NationalInstruments.UI
Imports NationalInstruments.UI.WindowsForms
Imports NationalInstruments.UI.WindowsForms.Led
Imports NationalInstruments.UI.WindowsForms.Boolean
Imports NationalInstruments.UI.WindowsForms.NumericPointer


Public Class Form1
    Dim opcUrl As String
    Dim salida As Boolean
    Dim boton As Boolean
    Dim temp As Single

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Polling starts only once the form has loaded.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '=====Lectura de valores del datasocket para su visualización
        Tank1.Value = DataSocket7.Data.Value
        lbltmp.Text = DataSocket6.Data.Value
        ' DataSocket6 is read twice, once for the label text and once for the thermometer.
        Thermometer1.Value = DataSocket6.Data.Value
        lblIP.Text = DataSocket4.Data.Value
        lblsts.Text = DataSocket5.Data.Value
        boton = DataSocket2.Data.Value
        TextBox1.Text = DataSocket2.Data.Value
        ' The LED mirrors boton; this is equivalent to Led1.Value = boton.
        If boton = True Then
            Led1.Value = True
        Else
            Led1.Value = False
        End If

    End Sub

    Private Sub Switch1_StateChanged(ByVal sender As Object, ByVal e As NationalInstruments.UI.ActionEventArgs) Handles Switch1.StateChanged
        '=====Escritura de valores al datasocket
        If Switch1.Value = True Then
            salida = True
            ' A Boolean is written here, while TextBox2 shows its string form, "True" or "False".
            DataSocket3.Data.Value = salida
            TextBox2.Text = salida
        Else
            salida = False
            DataSocket3.Data.Value = salida
            TextBox2.Text = salida
        End If
    End Sub

    Private Sub Slide1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Slide1.ValueChanged
        '=====Escritura de valores al datasocket
        TextBox3.Text = Slide1.Value.ToString
        ' The slider value is sent as text rather than as a number, so 42.5 becomes "42.5" in
        ' current-culture formatting.
        DataSocket8.Data.Value = Slide1.Value.ToString
    End Sub
End Class
