' Shows a dialog for editing a sensor offset in a NumericUpDown and, when online, keeps it in sync
' with a device over Modbus RTU on a serial port. The constructor sets the precision and range,
' and in online mode it zeroes a device register and starts a timer. Each tick reads a 32-bit
' float from two holding registers and shows it clamped to the range. Every exchange reopens the
' port with fixed settings and closes it afterwards. The dialog ends through Hide with OK or
' Cancel, and a failed read also ends it with Cancel.
Imports System.ComponentModel
Imports System.Net.Sockets
Imports System.Text
Imports System.IO.Ports
Imports Controlli

Public Class frmOffset

    Dim mCom As String
    ''' <summary>
    ''' Shared by every Modbus exchange in this form and handed to mModbus each time the port is
    ''' reopened.
    ''' </summary>
    Dim mSer As New clsSeriale
    Dim mModbus As New clsModbus

    ''' <summary>
    ''' Set only in mode 1; when False the constructor zeroes the device and starts polling.
    ''' </summary>
    Dim offline As Boolean
    Public Sub New(ByVal mode As Integer, ByVal com As String, ByVal offset As Single, ByVal unit As String, ByVal offmax As Single, ByVal offmin As Single, ByVal offl As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mCom = com
        ' Mode 1 edits in 0.01 steps with two decimals; any other mode uses 0.1 steps and never
        ' talks to the device.
        If mode = 1 Then
            btnReadT121.Visible = False
            lblUnitOffset.Text = unit
            numOffset.DecimalPlaces = 2
            numOffset.Increment = 0.01D
            numOffset.Minimum = offmin
            numOffset.Maximum = offmax
            ' Clamped before Value is set, since NumericUpDown.Value throws outside Minimum..Maximum.
            If offset < offmin Then
                offset = offmin
            End If
            If offset > offmax Then
                offset = offmax
            End If
            numOffset.Value = offset
            offline = offl
            If offline Then
                numOffset.ReadOnly = False
                numOffset.Enabled = True

            Else
                numOffset.ReadOnly = False
                numOffset.Enabled = True
                FormProceduraGuidata.visualizzaMsg(My.Resources.ccRTD)
                ' The zero write runs once, before polling starts; azzeraRTD swallows its own
                ' errors, so the timer starts even if that write failed.
                azzeraRTD()
                Timer1.Start()
            End If
        Else
            btnReadT121.Visible = False
            lblUnitOffset.Text = unit
            numOffset.DecimalPlaces = 1
            numOffset.Increment = 0.1D
            numOffset.Minimum = offmin
            numOffset.Maximum = offmax
            If offset < offmin Then
                offset = offmin
            End If
            If offset > offmax Then
                offset = offmax
            End If
            numOffset.Value = offset
            numOffset.ReadOnly = False
            numOffset.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Splits the float into two 16-bit words with the high word first, e.g. 1.0 gives bytes 00 00
    ''' 80 3F, so reply(ind)=&amp;H3F80 and reply(ind+1)=0.
    ''' </summary>
    Private Sub setFloat(ByRef reply() As Integer, ByVal ind As Integer, ByVal s As Single)
        Dim myBytes As Byte()
        myBytes = BitConverter.GetBytes(s)

        reply(ind + 1) = myBytes(1) * 256 + myBytes(0)
        reply(ind + 0) = myBytes(3) * 256 + myBytes(2)
    End Sub
    ''' <summary>
    ''' Reverses setFloat and needs at least ind+2 elements in reply; reply(ind) supplies the upper
    ''' two bytes.
    ''' </summary>
    Private Function getFloat(ByRef reply() As Integer, ByVal ind As Integer) As Single
        Dim f As Single
        Dim byts(3) As Byte
        byts(1) = reply(ind + 1) \ 256
        byts(0) = reply(ind + 1) Mod 256
        byts(3) = reply(ind + 0) \ 256
        byts(2) = reply(ind + 0) Mod 256
        f = BitConverter.ToSingle(byts, 0)
        Return f
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopped for the whole blocking exchange so ticks cannot overlap, and restarted only
        ' after a successful read.
        Timer1.Stop()
        Try
            If mSer.Serial_isOpen Then mSer.Serial_Close()

            mSer.Serial_Open(mCom, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mModbus.Modbus_setSerial(mSer)
            mModbus.Address = 1
            mModbus.nRetry = 3
            mModbus.Timeout = 300

            Dim reply() As Integer = {}

            ' Two registers starting at &H12 carry one float in the word order getFloat expects.
            reply = mModbus.Read_Holding_Registers(&H12, 2)
            Dim myFloat As Single = getFloat(reply, 0)
            If myFloat < numOffset.Minimum Then
                myFloat = numOffset.Minimum
            End If
            If myFloat > numOffset.Maximum Then
                myFloat = numOffset.Maximum
            End If
            numOffset.Value = myFloat

            mSer.Serial_Close()

            Timer1.Start()
        Catch ex As Exception
            If mSer.Serial_isOpen Then mSer.Serial_Close()
            FormProceduraGuidata.visualizzaMsg(My.Resources.errReadRRtd)
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Hide()
        End Try


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Timer1.Stop()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Hide rather than Close keeps the form instance, so the caller can still read its state after
    ''' ShowDialog returns.
    ''' </summary>
    Private Sub btnOutScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutScale.Click
        Timer1.Stop()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub azzeraRTD()

        Try
            If mSer.Serial_isOpen Then mSer.Serial_Close()

            mSer.Serial_Open(mCom, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mModbus.Modbus_setSerial(mSer)
            mModbus.Address = 1
            mModbus.nRetry = 3
            mModbus.Timeout = 300

            Dim outint(1) As Integer
            setFloat(outint, 0, 0)
            Dim reply() As Byte = {}
            ' Two registers from &H29 receive the two words of 0.0, which are both zero.
            reply = mModbus.Write_Multiple_Register(&H29, 2, outint)

            mSer.Serial_Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Does the same single read as a timer tick but ignores errors silently and leaves the timer
    ''' and dialog alone.
    ''' </summary>
    Private Sub leggiRTD()

        Try
            If mSer.Serial_isOpen Then mSer.Serial_Close()

            mSer.Serial_Open(mCom, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mModbus.Modbus_setSerial(mSer)
            mModbus.Address = 1
            mModbus.nRetry = 3
            mModbus.Timeout = 300
            Dim reply() As Integer = {}
            reply = mModbus.Read_Holding_Registers(&H12, 2)
            Dim myFloat As Single = getFloat(reply, 0)
            If myFloat < numOffset.Minimum Then
                myFloat = numOffset.Minimum
            End If
            If myFloat > numOffset.Maximum Then
                myFloat = numOffset.Maximum
            End If
            numOffset.Value = myFloat

            mSer.Serial_Close()
        Catch ex As Exception
            If mSer.Serial_isOpen Then mSer.Serial_Close()
        End Try
    End Sub

    Private Sub btnReadT121_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadT121.Click
        leggiRTD()
    End Sub

End Class
