<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Thermometer1 = New NationalInstruments.UI.WindowsForms.Thermometer()
        Me.Switch1 = New NationalInstruments.UI.WindowsForms.Switch()
        Me.Led1 = New NationalInstruments.UI.WindowsForms.Led()
        Me.Slide1 = New NationalInstruments.UI.WindowsForms.Slide()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.DataSocket2 = New NationalInstruments.Net.DataSocket(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.DataSocket3 = New NationalInstruments.Net.DataSocket(Me.components)
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblIP = New System.Windows.Forms.Label()
        Me.DataSocket4 = New NationalInstruments.Net.DataSocket(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblsts = New System.Windows.Forms.Label()
        Me.DataSocket5 = New NationalInstruments.Net.DataSocket(Me.components)
        Me.DataSocket6 = New NationalInstruments.Net.DataSocket(Me.components)
        Me.lbltmp = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Tank1 = New NationalInstruments.UI.WindowsForms.Tank()
        Me.DataSocket7 = New NationalInstruments.Net.DataSocket(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DataSocket8 = New NationalInstruments.Net.DataSocket(Me.components)
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        CType(Me.Thermometer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Switch1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Led1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Slide1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSocket2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSocket3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSocket4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSocket5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSocket6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tank1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSocket7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSocket8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Thermometer1
        '
        Me.Thermometer1.Location = New System.Drawing.Point(18, 108)
        Me.Thermometer1.Name = "Thermometer1"
        Me.Thermometer1.Range = New NationalInstruments.UI.Range(0.0R, 50.0R)
        Me.Thermometer1.Size = New System.Drawing.Size(133, 163)
        Me.Thermometer1.TabIndex = 0
        '
        'Switch1
        '
        Me.Switch1.Location = New System.Drawing.Point(627, 103)
        Me.Switch1.Name = "Switch1"
        Me.Switch1.OffColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Switch1.OnColor = System.Drawing.Color.Yellow
        Me.Switch1.Size = New System.Drawing.Size(102, 104)
        Me.Switch1.SwitchStyle = NationalInstruments.UI.SwitchStyle.PushButton
        Me.Switch1.TabIndex = 1
        '
        'Led1
        '
        Me.Led1.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.Led1.Location = New System.Drawing.Point(410, 98)
        Me.Led1.Name = "Led1"
        Me.Led1.OffColor = System.Drawing.Color.Red
        Me.Led1.OnColor = System.Drawing.Color.Yellow
        Me.Led1.Size = New System.Drawing.Size(133, 135)
        Me.Led1.TabIndex = 2
        '
        'Slide1
        '
        Me.Slide1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Slide1.Border = NationalInstruments.UI.Border.Raised
        Me.Slide1.CaptionBackColor = System.Drawing.Color.Olive
        Me.Slide1.CoercionMode = NationalInstruments.UI.NumericCoercionMode.ToInterval
        Me.Slide1.FillColor = System.Drawing.Color.Blue
        Me.Slide1.FillStyle = NationalInstruments.UI.FillStyle.HorizontalGradient
        Me.Slide1.Location = New System.Drawing.Point(2, 297)
        Me.Slide1.Name = "Slide1"
        Me.Slide1.PointerColor = System.Drawing.Color.Lime
        Me.Slide1.Range = New NationalInstruments.UI.Range(0.0R, 255.0R)
        Me.Slide1.ScalePosition = CType(2, NationalInstruments.UI.NumericScalePosition)
        Me.Slide1.Size = New System.Drawing.Size(508, 54)
        Me.Slide1.SlideStyle = NationalInstruments.UI.SlideStyle.SunkenWithGrip
        Me.Slide1.TabIndex = 3
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(432, 223)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(78, 20)
        Me.TextBox1.TabIndex = 5
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataSocket2
        '
        Me.DataSocket2.AccessMode = CType(7, NationalInstruments.Net.AccessMode)
        Me.DataSocket2.Url = "opc://localhost/National Instruments.NIOPCServers.V5/Arduino.Arduino_Ethernet.Bot" & _
    "on"
        '
        'Timer1
        '
        '
        'DataSocket3
        '
        Me.DataSocket3.AccessMode = CType(7, NationalInstruments.Net.AccessMode)
        Me.DataSocket3.Url = "opc://localhost/National Instruments.NIOPCServers.V5/Arduino.Arduino_Ethernet.led" & _
    "_salida"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(629, 223)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(84, 20)
        Me.TextBox2.TabIndex = 6
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(95, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(654, 32)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Pantalla HMI Arduino .NET OPC Server y Modbus"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(346, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(211, 20)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Aciva led del push button"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(563, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(229, 20)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Prende salida 7 del Arduino"
        '
        'lblIP
        '
        Me.lblIP.AutoSize = True
        Me.lblIP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblIP.Location = New System.Drawing.Point(589, 285)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(72, 24)
        Me.lblIP.TabIndex = 11
        Me.lblIP.Text = "Label5"
        '
        'DataSocket4
        '
        Me.DataSocket4.Url = "opc://localhost/National Instruments.NIOPCServers.V5/Arduino.Arduino_Ethernet._Sy" & _
    "stem._DeviceId"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(552, 285)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 25)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "IP:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(552, 327)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 25)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Status:"
        '
        'lblsts
        '
        Me.lblsts.AutoSize = True
        Me.lblsts.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblsts.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblsts.Location = New System.Drawing.Point(641, 327)
        Me.lblsts.Name = "lblsts"
        Me.lblsts.Size = New System.Drawing.Size(72, 24)
        Me.lblsts.TabIndex = 14
        Me.lblsts.Text = "Label5"
        '
        'DataSocket5
        '
        Me.DataSocket5.Url = "opc://localhost/National Instruments.NIOPCServers.V5/Arduino.Arduino_Ethernet._Sy" & _
    "stem._Enabled"
        '
        'DataSocket6
        '
        Me.DataSocket6.Url = "opc://localhost/National Instruments.NIOPCServers.V5/Arduino.Arduino_Ethernet.temp" & _
    "eratura"
        '
        'lbltmp
        '
        Me.lbltmp.AutoSize = True
        Me.lbltmp.Font = New System.Drawing.Font("Myriad Web Pro", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltmp.ForeColor = System.Drawing.Color.Black
        Me.lbltmp.Location = New System.Drawing.Point(52, 260)
        Me.lbltmp.Name = "lbltmp"
        Me.lbltmp.Size = New System.Drawing.Size(0, 33)
        Me.lbltmp.TabIndex = 15
        Me.lbltmp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(154, 20)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Termómetro LM35"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Myriad Web Pro", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(91, 261)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 33)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "°C"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tank1
        '
        Me.Tank1.FillColor = System.Drawing.Color.Yellow
        Me.Tank1.Location = New System.Drawing.Point(185, 98)
        Me.Tank1.Name = "Tank1"
        Me.Tank1.Range = New NationalInstruments.UI.Range(0.0R, 1023.0R)
        Me.Tank1.Size = New System.Drawing.Size(110, 173)
        Me.Tank1.TabIndex = 18
        '
        'DataSocket7
        '
        Me.DataSocket7.Url = "opc://localhost/National Instruments.NIOPCServers.V5/Arduino.Arduino_Ethernet.Se" & _
    "ñal Analógica"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(181, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(139, 20)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Señal Analógica"
        '
        'DataSocket8
        '
        Me.DataSocket8.AccessMode = CType(7, NationalInstruments.Net.AccessMode)
        Me.DataSocket8.Url = "opc://localhost/National Instruments.NIOPCServers.V5/Arduino.Arduino_Ethernet.Sal" & _
    "ida_PWM"
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(166, 360)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 29)
        Me.TextBox3.TabIndex = 22
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(97, 363)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 24)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "PWM:"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(841, 392)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Tank1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lbltmp)
        Me.Controls.Add(Me.lblsts)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblIP)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Slide1)
        Me.Controls.Add(Me.Led1)
        Me.Controls.Add(Me.Switch1)
        Me.Controls.Add(Me.Thermometer1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HMI Arduino Ethernet Shield .NET"
        CType(Me.Thermometer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Switch1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Led1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Slide1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSocket2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSocket3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSocket4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSocket5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSocket6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tank1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSocket7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSocket8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Thermometer1 As NationalInstruments.UI.WindowsForms.Thermometer
    Friend WithEvents Switch1 As NationalInstruments.UI.WindowsForms.Switch
    Friend WithEvents Led1 As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents Slide1 As NationalInstruments.UI.WindowsForms.Slide
    Friend WithEvents DataSocket1 As NationalInstruments.Net.DataSocket
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents DataSocket2 As NationalInstruments.Net.DataSocket
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents DataSocket3 As NationalInstruments.Net.DataSocket
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents DataSocket4 As NationalInstruments.Net.DataSocket
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblsts As System.Windows.Forms.Label
    Friend WithEvents DataSocket5 As NationalInstruments.Net.DataSocket
    Friend WithEvents DataSocket6 As NationalInstruments.Net.DataSocket
    Friend WithEvents lbltmp As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Tank1 As NationalInstruments.UI.WindowsForms.Tank
    Friend WithEvents DataSocket7 As NationalInstruments.Net.DataSocket
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DataSocket8 As NationalInstruments.Net.DataSocket
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label

End Class
