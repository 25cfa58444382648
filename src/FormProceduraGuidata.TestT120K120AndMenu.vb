' Runs the serial Modbus tests for the K120 and T120 pages, handles the menu commands, checks
' scale limits and fills the T121 report data for the form. Each test and each auto/manual toggle
' closes and reopens the port chosen in cmbModbusCom, sets up the shared mRtu for slave 1,
' exchanges registers and closes the port again, so mCom and mRtu are reused call after call. The
' toggle handlers stop their page's timer (Timer2, Timer3 or Timer4) while they use the port.
' Register 27, read as dati1(5) by the test routines, holds the bit that the toggle buttons flip,
' and that bit decides whether a test writes the output percentage or only reads it. Port failures
' go through endRcvTest or endBtnAutMan, and both leave the port closed.
#Region "Imports"

Imports System.IO
Imports System.IO.Ports
Imports ProntoModbus
Imports ProntoModbusSerial
Imports Pronto
Imports ClassInstallazione
Imports System.Threading
Imports System.ComponentModel
Imports System.Reflection
Imports System.Xml
Imports System.Net.Sockets
Imports System.Windows.Forms

#End Region

Partial Public Class FormProceduraGuidata
    Inherits System.Windows.Forms.Form


#Region "Sezione Funzioni per modulo K120 RTD"


    ''' <summary>
    ''' Reads one snapshot from the device and fills the K120 page. On success it returns True; on
    ''' failure endRcvTest has already closed the port and shown the not-connected message, and it
    ''' returns False. Six registers are read from 22 (22..27) into dati1 and six from 37 (37..42)
    ''' into dati2, so dati1(k) is register 22+k. In manual mode it also writes the output register,
    ''' so each call can change what the device outputs.
    ''' </summary>
    Private Function rcvTestK120() As Boolean

        Try
            'testa che il sensore risponda
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            ' The port is closed first and reopened on every call, so each test starts from a
            ' fresh 9600 8N1 link with a 300 timeout, whatever earlier calls left behind.
            mCom.Serial_Open(cmbModbusCom.SelectedItem, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            ' mRtu is shared with the other handlers, so retries, slave address 1 and timeout are
            ' set again each time rather than trusted from earlier calls.
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300
            Dim dati1 As Integer()
            dati1 = mRtu.Read_Holding_Registers(22, 6)

            pBarK120.Value = 50
            ' An empty array marks a failed read here. An exception from the read goes to the
            ' Catch instead, which ends the same way.
            If dati1.Length = 0 Then
                endRcvTest()
                Return False
            End If
            Dim dati2 As Integer()
            dati2 = mRtu.Read_Holding_Registers(37, 6)
            pBarK120.Value = 60
            If dati2.Length = 0 Then
                endRcvTest()
                Return False
            End If
            ' Masking and integer division turn bit &H800 of dati2(2) into an item index of 0 or
            ' 1. For example, 0x0C00 gives (0x0C00 And 0x800) \ 0x800 = 1. The next line does the
            ' same with bit &H400.
            lblSensoreTK120.Text = Label93.Text + " : " + cmbSensoreK120.Items(((dati2(2) And &H800) \ &H800))
            lblUscitaTK120.Text = Label113.Text + " : " + cmbUscitaModoK120.Items(((dati2(2) And &H400) \ &H400))
            ' dati2(3) is used directly as the item index, so a value beyond the combo's items
            ' throws, and the Catch reports the device as not connected.
            lblFiltroTK120.Text = Label89.Text + " : " + cmbUscitaFiltroK120.Items(dati2(3))
            ' With unit index 0 the values are shown as read; any other index passes them through
            ' toF first. Scale limits come in tenths, so a register of 1500 shows as 150.0 after
            ' toInt.
            If cmbUnitaMisuraTK120.SelectedIndex = 0 Then
                txtMisuraTK120.Text = String.Format("{0:0.0}", getFloat(dati1, 0))
                lblInizioScalaTK120.Text = Label99.Text + " : " + String.Format("{0:0.0} ", (toInt(dati2(0)) / 10.0)) + cmbUnitaMisuraTK120.SelectedItem
                lblFineScalaTK120.Text = Label98.Text + " : " + String.Format("{0:0.0} ", (toInt(dati2(1)) / 10.0)) + cmbUnitaMisuraTK120.SelectedItem
            Else
                txtMisuraTK120.Text = String.Format("{0:0.0}", toF(getFloat(dati1, 0)))
                lblInizioScalaTK120.Text = Label99.Text + " : " + String.Format("{0:0.0} ", toF(toInt(dati2(0)) / 10.0)) + cmbUnitaMisuraTK120.SelectedItem
                lblFineScalaTK120.Text = Label98.Text + " : " + String.Format("{0:0.0} ", toF(toInt(dati2(1)) / 10.0)) + cmbUnitaMisuraTK120.SelectedItem
            End If
            lblUnitaMisuraTK120.Text = cmbUnitaMisuraTK120.SelectedItem
            ' The wire-count text depends on bit &H100 of dati2(2) and on the float read from
            ' dati2 starting at index 4. Bit set with a float of 0 gives nfili4, bit set with a
            ' non-zero float gives nfili2, and bit clear gives nfili3 whatever the float is.
            Dim nf As Single = getFloat(dati2, 4)
            If (dati2(2) And &H100) <> 0 Then
                If nf = 0.0 Then
                    lblNfiliTK120.Text = Label91.Text & " : " & My.Resources.nfili4
                Else
                    lblNfiliTK120.Text = Label91.Text & " : " & My.Resources.nfili2
                End If
            Else
                lblNfiliTK120.Text = Label91.Text & " : " & My.Resources.nfili3
            End If

            ' Bit &H200 of dati1(5), which is register 27, is the bit the btnAutMan handlers
            ' toggle. When it is set the page is in manual mode and the typed percentage is sent
            ' to the device. Otherwise the device output is only read and shown.
            If (dati1(5) And &H200) <> 0 Then
                txtUscitaPercTK120.ReadOnly = False
                lblAutManTK120.Text = My.Resources.outputMAN
                Dim outp As Double
                ' Text that does not parse counts as 0 %, which is then written to the device like
                ' any other value.
                Try
                    outp = Double.Parse(txtUscitaPercTK120.Text)
                Catch ex As Exception
                    outp = 0
                End Try
                ' The percentage is clamped to -5..105, and the box is rewritten only when
                ' clamping changed the value.
                If outp < -5 Then
                    outp = -5
                    txtUscitaPercTK120.Text = String.Format("{0:0.0}", outp)
                End If
                If outp > 105 Then
                    outp = 105
                    txtUscitaPercTK120.Text = String.Format("{0:0.0}", outp)
                End If
                ' Maps the percentage onto a span 16 wide that starts at 4. 50 % gives 0.5*16+4 =
                ' 12.00, -5 % gives 3.20 and 105 % gives 20.80.
                Dim out As Double = ((outp / 100.0F) * 16.0F) + 4.0F
                txtUscitamATK120.Text = String.Format("{0:0.00}", out)
                Dim risposta As Byte()
                ' The value is scaled by 1000, so 12.00 is sent as 12000. It goes to register 24,
                ' the same register read back as dati1(2) in automatic mode.
                risposta = mRtu.Write_Single_Register(24, out * 1000.0F)
                txtUscitaPercTK120.BackColor = Color.Violet
                pnlAutManTK120.BackColor = Color.Violet
            Else
                txtUscitaPercTK120.ReadOnly = True
                ' Automatic mode reads register 24 (dati1(2)) in thousandths and reverses the
                ' mapping. For example, 8000 gives 8.00 and (8-4)/16*100 = 25.0 %, which is
                ' clamped to -5..105 for display only.
                Dim out As Double = toInt(dati1(2)) / 1000.0F
                txtUscitamATK120.Text = String.Format("{0:0.00}", out)
                lblAutManTK120.Text = My.Resources.outputAUT
                Dim outp As Double = ((out - 4.0F) / 16.0F) * 100.0F
                If outp < -5 Then outp = -5
                If outp > 105 Then outp = 105
                txtUscitaPercTK120.Text = String.Format("{0:0.0}", outp)
                txtUscitaPercTK120.BackColor = Color.LightSkyBlue
                pnlAutManTK120.BackColor = Color.LightSkyBlue

            End If
            ' The port is released before the flag panels are painted, because they use only the
            ' dati1 values already read.
            pBarK120.Value = 100
            mCom.Serial_Close()

            ' dati1(4), register 26, drives the alarm panels. Either of the two lowest bits (&H3)
            ' lights the internal flag, and bits 3, 8, 9, 10, 11 and 12 each light their own panel
            ' red. A clear bit sets the panel back to dark gray, so every call repaints all seven
            ' panels.
            If (dati1(4) And &H3) <> &H0 Then
                pnlFlagInternoTK120.BackColor = Color.Red
            Else
                pnlFlagInternoTK120.BackColor = Color.DarkGray
            End If
            If (dati1(4) And &H8) <> &H0 Then
                pnlFlag3TK120.BackColor = Color.Red
            Else
                pnlFlag3TK120.BackColor = Color.DarkGray
            End If
            If (dati1(4) And &H100) <> &H0 Then
                pnlFlag8TK120.BackColor = Color.Red
            Else
                pnlFlag8TK120.BackColor = Color.DarkGray
            End If
            If (dati1(4) And &H200) <> &H0 Then
                pnlFlag9TK120.BackColor = Color.Red
            Else
                pnlFlag9TK120.BackColor = Color.DarkGray
            End If
            If (dati1(4) And &H400) <> &H0 Then
                pnlFlag10TK120.BackColor = Color.Red
            Else
                pnlFlag10TK120.BackColor = Color.DarkGray
            End If
            If (dati1(4) And &H800) <> &H0 Then
                pnlFlag11TK120.BackColor = Color.Red
            Else
                pnlFlag11TK120.BackColor = Color.DarkGray
            End If
            If (dati1(4) And &H1000) <> &H0 Then
                pnlFlag12TK120.BackColor = Color.Red
            Else
                pnlFlag12TK120.BackColor = Color.DarkGray
            End If
            Return True
        Catch ex As Exception
            endRcvTest()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' rcvTestK120 for the T120 test page.
    ''' </summary>
    Private Function rcvTestT120() As Boolean

        ' Follows the same steps and register layout as rcvTestK120 but fills the T120 controls
        ' and pBarT120, so any change to the register handling has to be made in both.
        Try
            'testa che il sensore risponda
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            mCom.Serial_Open(cmbModbusCom.SelectedItem, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300
            Dim dati1 As Integer()
            dati1 = mRtu.Read_Holding_Registers(22, 6)

            pBarT120.Value = 50
            If dati1.Length = 0 Then
                endRcvTest()
                Return False
            End If
            Dim dati2 As Integer()
            dati2 = mRtu.Read_Holding_Registers(37, 6)
            pBarT120.Value = 60
            If dati2.Length = 0 Then
                endRcvTest()
                Return False
            End If
            lblSensoreTT120.Text = Label93.Text + " : " + cmbSensoreT120.Items(((dati2(2) And &H800) \ &H800))
            lblUscitaTT120.Text = Label113.Text + " : " + cmbOutModeT120.Items(((dati2(2) And &H400) \ &H400))
            lblFiltroTT120.Text = Label89.Text + " : " + cmbOutFilterT120.Items(dati2(3))
            If cmbUnitaMisuraTT120.SelectedIndex = 0 Then
                txtMisuraTT120.Text = String.Format("{0:0.0}", getFloat(dati1, 0))
                lblInizioSCalaTT120.Text = Label99.Text + " : " + String.Format("{0:0.0} ", (toInt(dati2(0)) / 10.0)) + cmbUnitaMisuraTT120.SelectedItem
                lblFineScalaTT120.Text = Label98.Text + " : " + String.Format("{0:0.0} ", (toInt(dati2(1)) / 10.0)) + cmbUnitaMisuraTT120.SelectedItem
            Else
                txtMisuraTT120.Text = String.Format("{0:0.0}", toF(getFloat(dati1, 0)))
                lblInizioSCalaTT120.Text = Label99.Text + " : " + String.Format("{0:0.0} ", toF(toInt(dati2(0)) / 10.0)) + cmbUnitaMisuraTT120.SelectedItem
                lblFineScalaTT120.Text = Label98.Text + " : " + String.Format("{0:0.0} ", toF(toInt(dati2(1)) / 10.0)) + cmbUnitaMisuraTT120.SelectedItem
            End If
            lblUnitaMisuraTT120.Text = cmbUnitaMisuraTT120.SelectedItem
            Dim nf As Single = getFloat(dati2, 4)
            If (dati2(2) And &H100) <> 0 Then
                If nf = 0.0 Then
                    lblNfiliTT120.Text = Label91.Text & " : " & My.Resources.nfili4
                Else
                    lblNfiliTT120.Text = Label91.Text & " : " & My.Resources.nfili2
                End If
            Else
                lblNfiliTT120.Text = Label91.Text & " : " & My.Resources.nfili3
            End If

            ' Bit &H200 of register 27 again selects manual mode. The mapping and clamping below
            ' match the K120 page, so 25 % becomes 8.00 and 8000 is written to register 24.
            If (dati1(5) And &H200) <> 0 Then
                txtUscitaPercTT120.ReadOnly = False
                lblAutManTT120.Text = My.Resources.outputMAN
                Dim outp As Double
                Try
                    outp = Double.Parse(txtUscitaPercTT120.Text)
                Catch ex As Exception
                    outp = 0
                End Try
                If outp < -5 Then
                    outp = -5
                    txtUscitaPercTT120.Text = String.Format("{0:0.0}", outp)
                End If
                If outp > 105 Then
                    outp = 105
                    txtUscitaPercTT120.Text = String.Format("{0:0.0}", outp)
                End If
                Dim out As Double = ((outp / 100.0F) * 16.0F) + 4.0F
                txtUscitamATT120.Text = String.Format("{0:0.00}", out)
                Dim risposta As Byte()
                risposta = mRtu.Write_Single_Register(24, out * 1000.0F)
                txtUscitaPercTT120.BackColor = Color.Violet
                pnlTT120.BackColor = Color.Violet
            Else
                txtUscitaPercTT120.ReadOnly = True
                Dim out As Double = toInt(dati1(2)) / 1000.0F
                txtUscitamATT120.Text = String.Format("{0:0.00}", out)
                lblAutManTT120.Text = My.Resources.outputAUT
                Dim outp As Double = ((out - 4.0F) / 16.0F) * 100.0F
                If outp < -5 Then outp = -5
                If outp > 105 Then outp = 105
                txtUscitaPercTT120.Text = String.Format("{0:0.0}", outp)
                txtUscitaPercTT120.BackColor = Color.LightSkyBlue
                pnlTT120.BackColor = Color.LightSkyBlue

            End If
            pBarT120.Value = 100
            mCom.Serial_Close()

            ' The same seven alarm panels as on the K120 page, driven by dati1(4).
            If (dati1(4) And &H3) <> &H0 Then
                pnlFlagInternoT120.BackColor = Color.Red
            Else
                pnlFlagInternoT120.BackColor = Color.DarkGray
            End If
            If (dati1(4) And &H8) <> &H0 Then
                pnlFlag3T120.BackColor = Color.Red
            Else
                pnlFlag3T120.BackColor = Color.DarkGray
            End If
            If (dati1(4) And &H100) <> &H0 Then
                pnlFlag8T120.BackColor = Color.Red
            Else
                pnlFlag8T120.BackColor = Color.DarkGray
            End If
            If (dati1(4) And &H200) <> &H0 Then
                pnlFlag9T120.BackColor = Color.Red
            Else
                pnlFlag9T120.BackColor = Color.DarkGray
            End If
            If (dati1(4) And &H400) <> &H0 Then
                pnlFlag10T120.BackColor = Color.Red
            Else
                pnlFlag10T120.BackColor = Color.DarkGray
            End If
            If (dati1(4) And &H800) <> &H0 Then
                pnlFlag11T120.BackColor = Color.Red
            Else
                pnlFlag11T120.BackColor = Color.DarkGray
            End If
            If (dati1(4) And &H1000) <> &H0 Then
                pnlFLag12T120.BackColor = Color.Red
            Else
                pnlFLag12T120.BackColor = Color.DarkGray
            End If
            Return True
        Catch ex As Exception
            endRcvTest()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Common failure exit for both test readers. It leaves the port closed and picks the
    ''' not-connected message from the form's device field, not from the page that failed. The final
    ''' Else covers K121 and any other device value.
    ''' </summary>
    Private Sub endRcvTest()
        If mCom.Serial_isOpen Then mCom.Serial_Close()
        If device = eDevice.Device_T121 Then
            visualizzaMsgErrore(My.Resources.NonConnessoT121)
        ElseIf device = eDevice.Device_T120 Then
            visualizzaMsgErrore(My.Resources.NonConnessoT120)
        ElseIf device = eDevice.Device_K120 Then
            visualizzaMsgErrore(My.Resources.NonConnessoK120)
        Else
            visualizzaMsgErrore(My.Resources.NonConnessoK121)
        End If
    End Sub

    ''' <summary>
    ''' Switches between manual and automatic mode with a read-modify-write of register 27. Timer2
    ''' is stopped first so nothing else uses the shared port in between. It is restarted on every
    ''' exit path, including the empty-read return and the Catch.
    ''' </summary>
    Private Sub btnAutMan_Click(sender As System.Object, e As System.EventArgs) Handles btnAutMan.Click
        Try
            Timer2.Stop()
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            mCom.Serial_Open(cmbModbusCom.SelectedItem, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300
            Dim dati1 As Integer()
            dati1 = mRtu.Read_Holding_Registers(27, 1)
            If dati1.Length = 0 Then
                endBtnAutMan()
                Timer2.Start()
                Return
            End If
            Dim flag As Integer
            ' If bit &H200 is set, the mask &HFDFF clears it and also drops anything above the low
            ' 16 bits; otherwise the bit is set. For example, 0x0205 becomes 0x0005 and 0x0005
            ' becomes 0x0205.
            If (dati1(0) And &H200) <> &H0 Then
                flag = dati1(0) And &HFDFF
            Else
                flag = dati1(0) Or &H200
            End If
            Dim risposta As Byte()
            risposta = mRtu.Write_Single_Register(27, flag)
            mCom.Serial_Close()
            ' The percentage shown on the page is saved in the shared field outpVal. Non-numeric
            ' text throws here and lands in the Catch, after the register has already been
            ' written.
            outpVal = CDbl(txtOutPerc.Text)
            Timer2.Start()
        Catch ex As Exception
            endBtnAutMan()
            Timer2.Start()
        End Try
    End Sub

    ''' <summary>
    ''' The same toggle of bit &amp;H200 in register 27 for the T120 page. It pauses Timer3 instead
    ''' and saves the T120 percentage box into outpVal.
    ''' </summary>
    Private Sub btnAutManTT120_Click(sender As System.Object, e As System.EventArgs) Handles btnAutManTT120.Click
        Try
            Timer3.Stop()
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            mCom.Serial_Open(cmbModbusCom.SelectedItem, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300
            Dim dati1 As Integer()
            dati1 = mRtu.Read_Holding_Registers(27, 1)
            If dati1.Length = 0 Then
                endBtnAutMan()
                Timer3.Start()
                Return
            End If
            Dim flag As Integer
            If (dati1(0) And &H200) <> &H0 Then
                flag = dati1(0) And &HFDFF
            Else
                flag = dati1(0) Or &H200
            End If
            Dim risposta As Byte()
            risposta = mRtu.Write_Single_Register(27, flag)
            mCom.Serial_Close()
            outpVal = CDbl(txtUscitaPercTT120.Text)
            Timer3.Start()
        Catch ex As Exception
            endBtnAutMan()
            Timer3.Start()
        End Try
    End Sub

    ''' <summary>
    ''' The same toggle for the K120 page. It pauses Timer4 and saves txtUscitaPercTK120 into
    ''' outpVal.
    ''' </summary>
    Private Sub btnAutManTK120_Click(sender As System.Object, e As System.EventArgs) Handles btnAutManTK120.Click
        Try
            Timer4.Stop()
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            mCom.Serial_Open(cmbModbusCom.SelectedItem, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300
            Dim dati1 As Integer()
            dati1 = mRtu.Read_Holding_Registers(27, 1)
            If dati1.Length = 0 Then
                endBtnAutMan()
                Timer4.Start()
                Return
            End If
            Dim flag As Integer
            If (dati1(0) And &H200) <> &H0 Then
                flag = dati1(0) And &HFDFF
            Else
                flag = dati1(0) Or &H200
            End If
            Dim risposta As Byte()
            risposta = mRtu.Write_Single_Register(27, flag)
            mCom.Serial_Close()
            outpVal = CDbl(txtUscitaPercTK120.Text)
            Timer4.Start()
        Catch ex As Exception
            endBtnAutMan()
            Timer4.Start()
        End Try
    End Sub

    ''' <summary>
    ''' Only closes the port and shows no message, so a failed toggle shows nothing except that the
    ''' mode does not change.
    ''' </summary>
    Private Sub endBtnAutMan()
        If mCom.Serial_isOpen Then mCom.Serial_Close()
    End Sub

#End Region

#Region "MenuStrip"

    ''' <summary>
    ''' Every close passes through here, including the one from the Esci menu item's Me.Close.
    ''' Declining the confirmation cancels the close.
    ''' </summary>
    Private Sub FormProceduraGuidata_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If visualizzaConfermaMsg(My.Resources.FinePrg) = False Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' A new sensor type pushes the current settings through setStato10, then resets the scale to
    ''' that sensor's full range. The CDbl on txtOffset.Text relies on txtOffset_TextChanged having
    ''' kept the box numeric.
    ''' </summary>
    Private Sub Inpt_type_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Inpt_type.SelectedIndexChanged
        setStato10(sensorsValue(Inpt_type.SelectedIndex), cmbTempUnit.SelectedIndex, txtInizioScala.Text, txtFondoScala.Text, CDbl(txtOffset.Text), cmbCJC.SelectedIndex, cmbNfili.SelectedIndex, True)
        toEndScala()
    End Sub

    Private Sub EsciToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EsciToolStripMenuItem.Click
        Me.Close()
    End Sub


    Private Sub LinguaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LinguaToolStripMenuItem.Click
        cambiaLingua(True)
    End Sub

    Private Sub HelpT121ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HelpT121ToolStripMenuItem.Click
        ' Errors from opening help are swallowed, so the menu item never raises.
        Try
            showHelp()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the help file next to the executable at a keyword read from the INI. The section is
    ''' sezHelp plus the current culture and the key is the current stato number, so each step can
    ''' open its own topic. If reading the key or the keyword lookup throws, the file is opened
    ''' without a keyword.
    ''' </summary>
    Private Sub showHelp()
        Dim str As String = IO.Path.Combine(System.IO.Path.GetDirectoryName(Application.ExecutablePath), My.Resources.HelpFile)
        Dim keyhelp As String
        Try
            keyhelp = INI_LEGGI(inifile, sezHelp & cult, String.Format("{0}", stato), "")
            Help.ShowHelp(Me, str, HelpNavigator.KeywordIndex, keyhelp)
        Catch ex As Exception
            Help.ShowHelp(Me, str)
        End Try

    End Sub

    ''' <summary>
    ''' The chosen culture is only saved to the INI under keyLang, followed by the dialog's warning;
    ''' nothing here changes the text of the running form. Cancelling leaves the INI as it was.
    ''' </summary>
    Private Sub cambiaLingua(b As Boolean)
        Dim sl As New frmSelezioneLinguaggio(cult)
        If sl.ShowDialog() = DialogResult.OK Then
            INI_SCRIVI(inifile, sezGenerale, keyLang, sl.cult)
            visualizzaMsg(sl.getAvvertimento)
        End If
    End Sub

    Private Sub HelpT120ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' The file is opened through the shell, and any failure, such as a missing file, is
            ' ignored.
            System.Diagnostics.Process.Start(IO.Path.Combine(System.IO.Path.GetDirectoryName(Application.ExecutablePath), My.Resources.HelpFileT120))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub HelpK120RTDToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' Same as the T120 help item, for the K120 RTD help file.
            System.Diagnostics.Process.Start(IO.Path.Combine(System.IO.Path.GetDirectoryName(Application.ExecutablePath), My.Resources.HelpFileK120RTD))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns to step 0 and stops all five timers so no page keeps polling the device, then sets
    ''' the navigation buttons and the not-found state for the first step.
    ''' </summary>
    Private Sub btnHome_Click(sender As System.Object, e As System.EventArgs) Handles btnHome.Click
        stato = 0
        nuovaTab()
        btnAvanti.Enabled = True
        btnIndietro.Enabled = False
        btnHome.Enabled = False
        Timer1.Stop()
        Timer2.Stop()
        Timer3.Stop()
        Timer4.Stop()
        Timer5.Stop()
        setStatoNonTrovato()
    End Sub

    ''' <summary>
    ''' Reads the three single characters after the first one as digits, so "V123" becomes 1.2.3.0.
    ''' A string shorter than four characters, or with a non-digit in those places, throws.
    ''' </summary>
    Private Function convertVersionDratefen(s As String) As Version
        Dim v As Version
        v = New Version(CInt(s.Substring(1, 1)), CInt(s.Substring(2, 1)), CInt(s.Substring(3, 1)), 0)
        Return v
    End Function

    ''' <summary>
    ''' Asks for confirmation, then reads the update XML from the location stored in the INI under
    ''' keyUpdate. Only a document whose root element matches keyUpdateName is scanned. The text of
    ''' version and url elements is kept, with later ones replacing earlier ones. A newer version
    ''' offers to open the link; otherwise the up-to-date message is shown.
    ''' </summary>
    Private Sub checkVersione()
        Dim versione As Version = Nothing
        If Not visualizzaConfermaMsg(My.Resources.checkVersione) Then Return
        Dim link As String = ""
        Dim xr As XmlTextReader = Nothing
        Try
            Dim updateXmlUrl As String = INI_LEGGI(inifile, sezGenerale, keyUpdate, "")
            xr = New XmlTextReader(updateXmlUrl)
            ' With DTD processing prohibited, a document containing a DTD makes the reader throw,
            ' which ends in the update error message.
            xr.DtdProcessing = DtdProcessing.Prohibit
            xr.MoveToContent()
            Dim sel As String = ""
            If xr.NodeType = XmlNodeType.Element And xr.Name = INI_LEGGI(inifile, sezGenerale, keyUpdateName, "") Then
                ' sel keeps the name of the last element opened, so each text node is assigned by
                ' the element most recently opened before it.
                While xr.Read
                    If xr.NodeType = XmlNodeType.Element Then
                        sel = xr.Name
                    Else
                        If xr.NodeType = XmlNodeType.Text And xr.HasValue Then
                            If sel = "version" Then
                                versione = convertVersionDratefen(xr.Value)
                            ElseIf sel = "url" Then
                                link = xr.Value
                            End If
                        End If
                    End If
                End While
            End If
            xr.Close()
            Dim act As Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
            ' If no version element was found, versione stays Nothing. Version.CompareTo(Nothing)
            ' returns 1, so the up-to-date message is shown.
            If act.CompareTo(versione) < 0 Then
                If visualizzaConfermaMsg(My.Resources.nuovaVersione) Then
                    System.Diagnostics.Process.Start(link)
                End If
            Else
                visualizzaMsg(My.Resources.versioneAggiornata)
            End If
        Catch ex As Exception
            ' The reader is closed on the error path too. It may still be Nothing if reading the
            ' INI or creating the reader failed.
            If xr IsNot Nothing Then xr.Close()
            visualizzaMsgErrore(My.Resources.Aggiornamento)
        End Try

    End Sub

    Private Sub VerificaAggiornamentoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VerificaAggiornamentoToolStripMenuItem.Click
        checkVersione()
    End Sub

#End Region

#Region "Scala"

    ''' <summary>
    ''' The limits come from the INI section named after the selected sensor, under keys keyScaleMin
    ''' and keyScaleMax, and pass through toF when unit index 1 is selected. The start is raised to
    ''' the minimum and the end lowered to the maximum. If the start then exceeds the end, both are
    ''' reset to the full range. With limits -200..650, a start of 700 and an end of 100 need no
    ''' clamping, but 700 &gt; 100, so they become -200.0 and 650.0.
    ''' </summary>
    Private Sub checkScala()
        Dim inizio As Double = toStrFloat(INI_LEGGI(inifile, Inpt_type.SelectedItem, keyScaleMin, ""))
        Dim fine As Double = toStrFloat(INI_LEGGI(inifile, Inpt_type.SelectedItem, keyScaleMax, ""))
        If cmbTempUnit.SelectedIndex = 1 Then
            inizio = toF(inizio)
            fine = toF(fine)
        End If
        ' The text is converted to Double implicitly, so a non-numeric box throws to the caller.
        Dim inp As Double = txtInizioScala.Text
        Dim fsp As Double = txtFondoScala.Text
        If inp < inizio Then inp = inizio
        If fsp > fine Then fsp = fine

        If inp > fsp Then
            inp = inizio
            fsp = fine
        End If
        txtInizioScala.Text = String.Format("{0:0.0}", inp)
        txtFondoScala.Text = String.Format("{0:0.0}", fsp)
    End Sub

    ''' <summary>
    ''' Unlike checkScala, it ignores the typed values and always writes the full range for the
    ''' selected sensor and unit.
    ''' </summary>
    Private Sub toEndScala()
        Dim inizio As Double = toStrFloat(INI_LEGGI(inifile, Inpt_type.SelectedItem, keyScaleMin, ""))
        Dim fine As Double = toStrFloat(INI_LEGGI(inifile, Inpt_type.SelectedItem, keyScaleMax, ""))
        If cmbTempUnit.SelectedIndex = 1 Then
            inizio = toF(inizio)
            fine = toF(fine)
        End If
        Dim inp As Double = txtInizioScala.Text
        Dim fsp As Double = txtFondoScala.Text
        inp = inizio
        fsp = fine
        txtInizioScala.Text = String.Format("{0:0.0}", inp)
        txtFondoScala.Text = String.Format("{0:0.0}", fsp)
    End Sub


    ''' <summary>
    ''' The same clamping and reset as checkScala, applied to the K121 controls and their INI
    ''' section.
    ''' </summary>
    Private Sub checkScalaK121()
        Dim inizio As Double = toStrFloat(INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keyScaleMin, ""))
        Dim fine As Double = toStrFloat(INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keyScaleMax, ""))
        If cmbTempUnitK121.SelectedIndex = 1 Then
            inizio = toF(inizio)
            fine = toF(fine)
        End If
        Dim inp As Double = txtInizioScalaK121.Text
        Dim fsp As Double = txtFondoScalaK121.Text
        If inp < inizio Then inp = inizio
        If fsp > fine Then fsp = fine
        If inp > fsp Then
            inp = inizio
            fsp = fine
        End If
        txtInizioScalaK121.Text = String.Format("{0:0.0}", inp)
        txtFondoScalaK121.Text = String.Format("{0:0.0}", fsp)
    End Sub


    ''' <summary>
    ''' The same full-range reset as toEndScala, applied to the K121 controls.
    ''' </summary>
    Private Sub toEndScalaK121()
        Dim inizio As Double = toStrFloat(INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keyScaleMin, ""))
        Dim fine As Double = toStrFloat(INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keyScaleMax, ""))
        If cmbTempUnitK121.SelectedIndex = 1 Then
            inizio = toF(inizio)
            fine = toF(fine)
        End If
        Dim inp As Double = txtInizioScalaK121.Text
        Dim fsp As Double = txtFondoScalaK121.Text
        inp = inizio
        fsp = fine
        txtInizioScalaK121.Text = String.Format("{0:0.0}", inp)
        txtFondoScalaK121.Text = String.Format("{0:0.0}", fsp)
    End Sub


    ''' <summary>
    ''' The T120 limits are fixed in code rather than read from the INI: -200..650 by default and
    ''' -60..250 when sensor index 1 is selected, then passed through toF for unit index 1. Clamping
    ''' and reset follow checkScala.
    ''' </summary>
    Private Sub checkScalaT120()
        Dim inizio As Double = -200.0F
        Dim fine As Double = 650.0F
        If cmbSensoreT120.SelectedIndex = 1 Then
            inizio = -60.0F
            fine = 250.0F
        End If

        If cmbUnitaMisuraT120.SelectedIndex = 1 Then
            inizio = toF(inizio)
            fine = toF(fine)
        End If

        Dim inp As Double = txtInizioScalaT120.Text
        Dim fsp As Double = txtFineScalaT120.Text
        If inp < inizio Then inp = inizio
        If fsp > fine Then fsp = fine
        If inp > fsp Then
            inp = inizio
            fsp = fine
        End If
        txtInizioScalaT120.Text = String.Format("{0:0.0}", inp)
        txtFineScalaT120.Text = String.Format("{0:0.0}", fsp)
    End Sub

    ''' <summary>
    ''' The same fixed limits and rules as checkScalaT120, applied to the K120 setup controls.
    ''' </summary>
    Private Sub checkScalaK120()
        Dim inizio As Double = -200.0F
        Dim fine As Double = 650.0F
        If cmbSensoreK120.SelectedIndex = 1 Then
            inizio = -60.0F
            fine = 250.0F
        End If

        If cmbUnitaMisuraK120.SelectedIndex = 1 Then
            inizio = toF(inizio)
            fine = toF(fine)
        End If

        Dim inp As Double = txtInizioScalaK120.Text
        Dim fsp As Double = txtFineScalaK120.Text
        If inp < inizio Then inp = inizio
        If fsp > fine Then fsp = fine
        If inp > fsp Then
            inp = inizio
            fsp = fine
        End If
        txtInizioScalaK120.Text = String.Format("{0:0.0}", inp)
        txtFineScalaK120.Text = String.Format("{0:0.0}", fsp)
    End Sub


    ''' <summary>
    ''' Keeps the offset box convertible to Single by replacing any text that fails with "0".
    ''' Setting Text raises this event again, but "0" converts, so it stops there.
    ''' </summary>
    Private Sub txtOffset_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtOffset.TextChanged
        Try
            Dim val As Single = txtOffset.Text
        Catch ex As Exception
            txtOffset.Text = String.Format("{0}", 0.0)
        End Try
    End Sub

#End Region

#Region ""
    Private Sub btnHelp_Click_1(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        showHelp()
    End Sub

    Private Sub InformazioniToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InformazioniToolStripMenuItem.Click
        ' Shows the product name followed by the text of Label_version.
        visualizzaMsg(My.Application.Info.ProductName & " " & Label_version.Text)
    End Sub

    Private Sub Label124_Click(sender As System.Object, e As System.EventArgs) Handles Label124.Click

    End Sub

    Private Sub Label163_Click(sender As System.Object, e As System.EventArgs) Handles Label163.Click

    End Sub

    Private Sub TabPage1_Click(sender As System.Object, e As System.EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub TabPage20_Click(sender As System.Object, e As System.EventArgs) Handles TabPage20.Click

    End Sub

    ''' <summary>
    ''' All four devices fill the same clsReportT121 object, with the builder picked from the form's
    ''' device field and K121 as the fallback. The logo is loaded from logo.bmp in the INI file's
    ''' folder, and Image.FromFile throws to the caller if the file isn't there. The report form and
    ''' the image are disposed only after the modal report window has closed.
    ''' </summary>
    Private Sub showReport()
        Dim ds As New clsReportT121
        If device = eDevice.Device_T121 Then
            buildReportT121(ds)
        ElseIf device = eDevice.Device_T120 Then
            buildReportT120(ds)
        ElseIf device = eDevice.Device_K120 Then
            buildReportK120(ds)
        Else
            buildReportK121(ds)
        End If
        Dim logo As String = IO.Path.Combine(IO.Path.GetDirectoryName(inifile), "logo.bmp")
        Dim img As Image = Image.FromFile(logo)
        Dim fr As New frmReport(ds, wkdir, img)
        fr.ShowDialog()
        fr.Dispose()
        img.Dispose()

    End Sub

    ''' <summary>
    ''' Copies the T121 setup into the report object as pairs of a label text from resources and a
    ''' value from the page controls.
    ''' </summary>
    Private Sub buildReportT121(ByRef ds As clsReportT121)
        ' Major, minor and build are concatenated without separators. This is the same "V" plus
        ' three digits form that convertVersionDratefen parses.
        Dim strVers As String = String.Format("V{0}{1}{2}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)
        ds.dsVersione = My.Application.Info.ProductName & " " & strVers
        ds.dsTitolo = My.Resources.rpTitoloT121
        ds.dsData = My.Resources.rpData & DateTime.Now.ToString("HH:mm dd/MM/yyyy")
        ds.dsInfoSezione = My.Resources.rpInfoSezione
        ds.dsInfoTipoModuloTxt = My.Resources.rpInfoTipoModulo
        ds.dsInfoTipoModulo = My.Resources.rpInfoTipoModuloT121
        ds.dsInfoFWSNTxt = My.Resources.rpInfoFWSN
        ds.dsInfoFWSN = txtVersione.Text & " - " & txtNumSerie.Text
        ds.dsInfoTagTxt = My.Resources.rpInfoTag
        ds.dsInfoTag = txtTAG.Text
        ds.dsInputSezione = My.Resources.rpInputSezione
        ds.dsInputSensoreTxt = My.Resources.rpInputSensore
        ds.dsInputSensore = Inpt_type.SelectedItem
        ds.dsInputNfiliTxt = My.Resources.rpNfili
        ' Wire count, offset, the CJC setting and the open-sensor test go into the report only
        ' when their control is visible; otherwise they are reported as "-".
        If cmbNfili.Visible Then
            ds.dsInputNfili = cmbNfili.SelectedItem
        Else
            ds.dsInputNfili = "-"
        End If
        ds.dsInputOffsetTxt = My.Resources.rpOffset
        If txtOffset.Visible Then
            ds.dsInputOffset = txtOffset.Text & " " & lblOffsetUnit.Text
        Else
            ds.dsInputOffset = "-"
        End If
        ds.dsInputInizioScalaTxt = My.Resources.rpInizioScala
        ds.dsInputInizioScala = txtInizioScala.Text & " " & lblUnitInizioScala.Text
        ds.dsInputFineScalaTxt = My.Resources.rpFineScala
        ds.dsInputFineScala = txtFondoScala.Text & " " & lblUnitFondoScala.Text
        ds.dsInputCompensazioneTxt = My.Resources.rpCompensazione
        If cmbCJC.Visible Then
            ds.dsInputCompensazione = cmbCJC.SelectedItem
        Else
            ds.dsInputCompensazione = "-"
        End If
        ds.dsInputTestSensoreApertoTxt = My.Resources.rpTestSensoreAperto
        If cmbTestJ3open.Visible Then
            ds.dsInputTestSensoreAperto = cmbTestJ3open.SelectedItem
        Else
            ds.dsInputTestSensoreAperto = "-"
        End If
        ds.dsOutputSezione = My.Resources.rpOutputSezione
        ds.dsOutputModeTxt = My.Resources.rpOutputMode
        ds.dsOutputMode = cmbOutInv.SelectedItem
        ds.dsOutputFuoriScalaTxt = My.Resources.rpOutputFuoriScala
        ds.dsOutputFuoriScala = cmbOutOver.SelectedItem
        ds.dsOutputErroreTxt = My.Resources.rpOutputErrore
        ds.dsOutputErrore = cmbOutFault.SelectedItem
        ds.dsOutputFiltroTxt = My.Resources.rpOutputFiltro
        ds.dsOutputFiltro = cmbFilter.SelectedItem

    End Sub

#End Region

End Class
