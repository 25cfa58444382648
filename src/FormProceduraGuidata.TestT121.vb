' Runs one test cycle against the probe: it opens the chosen COM port at 9600 8N1 and binds it to
' the Modbus RTU master at slave address 1. It reads four holding-register blocks, moving the
' progress bar after each, and stops with endRcvTest and False as soon as a read comes back empty.
' It then fills the test labels according to the input type and, in manual mode, writes the output
' setpoint. Finally it closes the port and paints the status flag panels. The fields oldts and
' rtdohm carry over between calls so the chosen unit survives repeated tests.
Imports System.IO.Ports
Imports Controlli.clsModbus
Imports System.Threading

Partial Public Class FormProceduraGuidata
    Inherits System.Windows.Forms.Form

#Region "TEST Sonda"
    Private Function rcvTest() As Boolean
        'OPEN Sariale
        Try
            ' Closing first means each test reopens the port with the port currently selected in
            ' cmbModbusCom and the settings below.
            If mCom.Serial_isOpen = True Then mCom.Serial_Close()
            mCom.Serial_Open(CStr(cmbModbusCom.SelectedItem), 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            ' mRtu must receive the open serial object before any read, and its retry, address and
            ' timeout settings apply to every request that follows.
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300
            Dim buff() As Integer = New Integer() {}
            ' An empty array means no reply after the retries. Each of the four reads below is
            ' checked this way and aborts the test before any label is touched.
            buff = mRtu.Read_Holding_Registers(273, 1)
            pBarTest.Value = 10
            If buff.Length = 0 Then
                endRcvTest()
                Return False
            End If
            Dim bTemp() As Integer = New Integer() {}
            bTemp = mRtu.Read_Holding_Registers(47, 1)
            pBarTest.Value = 30
            If bTemp.Length = 0 Then
                endRcvTest()
                Return False
            End If
            Dim analog_buff() As Integer = New Integer() {}
            ' Six registers are read here. Index 0 goes to getFloat for the measured value, index
            ' 2 holds the output current, index 4 the alarm bits and index 5 the manual/auto bit.
            analog_buff = mRtu.Read_Holding_Registers(22, 6)
            pBarTest.Value = 50
            If analog_buff.Length = 0 Then
                endRcvTest()
                Return False
            End If
            Dim reg_buff() As Integer = New Integer() {}
            ' Six configuration registers are read here: scale start and end at 0 and 1, a bit
            ' field at 2, the filter index at 3, and from index 4 the value passed to getFloat for
            ' the wire-count test.
            reg_buff = mRtu.Read_Holding_Registers(256, 6)
            pBarTest.Value = 60
            If reg_buff.Length = 0 Then
                endRcvTest()
                Return False
            End If

            lblTestSensore.Text = Label7.Text + " : " + Inpt_type.Items(getCmbIndexSensore(buff(0) Mod 256))
            ' Bit 0x400 masked and divided by 0x400 gives 0 or 1, which indexes cmbOutInv
            ' directly.
            lblTestUscita.Text = Label16.Text + " : " + cmbOutInv.Items((reg_buff(2) And &H400) \ &H400)
            lblTestFiltro.Text = Label20.Text + " : " + cmbFilter.Items(reg_buff(3))

            lblTestNfili.Visible = False

            ' Register 273 packs two codes. For 0x0203, the low byte 3 selects the sensor entry
            ' and the high byte 2, stored back into buff(0), selects the display branch below.
            Dim tempTS As Integer = buff(0) Mod 256
            buff(0) = buff(0) \ 256

            ' verifica se il tipo di ingresso è cambiato
            ' altrimenti non aggiorno la cmbTestTempUnit
            ' cosi da mantere lo stato dell'ultimo test
            If oldts <> tempTS Then
                'Test Temperatura o Resistnza
                ' prendo il tipo di sensore 
                rtdohm = CInt(clsINI.INI_LEGGI(inifile, CStr(Inpt_type.Items(getCmbIndexSensore(tempTS))), keySensorOhm, "0"))
                ' The unit combo is rebuilt only when the sensor code changes, so a °F choice made
                ' by the user is kept on later tests of the same sensor. rtdohm is also kept from
                ' the last change and reused at the next check.
                oldts = tempTS

                If buff(0) = 1 Or buff(0) = 2 Then

                    cmbTestTempUnit.Items.Clear()
                    ' A nonzero ohm key in the INI section for this sensor means the reading is a
                    ' resistance, so only "ohm" is offered.
                    If rtdohm = 0 Then
                        cmbTestTempUnit.Items.Add("°C")
                        cmbTestTempUnit.Items.Add("°F")
                        cmbTestTempUnit.SelectedIndex = 0
                    Else
                        cmbTestTempUnit.Items.Add("ohm")
                        cmbTestTempUnit.SelectedIndex = 0
                    End If
                ElseIf buff(0) = 3 Then

                    cmbTestTempUnit.Items.Clear()
                    cmbTestTempUnit.Items.Add("°C")
                    cmbTestTempUnit.Items.Add("°F")
                    cmbTestTempUnit.SelectedIndex = 0
                End If
            End If

            If buff(0) = 1 Or buff(0) = 2 Then
                ' Index 0 or a resistance reading is shown as read. Otherwise the value and scale
                ' go through toF. The scale registers are in tenths, so a toInt result of 1234
                ' shows as 123.4.
                If cmbTestTempUnit.SelectedIndex = 0 Or rtdohm <> 0 Then
                    txtValMis.Text = String.Format("{0:0.0}", getFloat(analog_buff, 0)) ' scala inifure misura
                    lblTestInizioScala.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(0)) / 10) + cmbTestTempUnit.SelectedItem
                    lblTestFondoScala.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(1)) / 10) + cmbTestTempUnit.SelectedItem
                Else
                    txtValMis.Text = String.Format("{0:0.0}", toF(getFloat(analog_buff, 0))) ' scala inifure misura
                    lblTestInizioScala.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toF(toInt(reg_buff(0)) / 10)) + cmbTestTempUnit.SelectedItem
                    lblTestFondoScala.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toF(toInt(reg_buff(1)) / 10)) + cmbTestTempUnit.SelectedItem
                End If

                lblValMis.Text = cmbTestTempUnit.SelectedItem


                txtCJC.Visible = False
                lblCJCtest.Visible = False
                lblCJCUnit.Visible = False
                cmbTestTempUnit.Visible = True

                lblTestNfili.Visible = True
                Dim cjcvalue As Single = getFloat(reg_buff, 4)
                ' With bit 0x100 set, a zero from getFloat picks the nfili4 text and any other
                ' value picks nfili2. With the bit clear the text is nfili3.
                If (reg_buff(2) And &H100) <> 0 Then
                    If cjcvalue = 0.0 Then
                        lblTestNfili.Text = lblNfili.Text + " : " + My.Resources.nfili4
                    Else
                        lblTestNfili.Text = lblNfili.Text + " : " + My.Resources.nfili2
                    End If
                Else
                    lblTestNfili.Text = lblNfili.Text + " : " + My.Resources.nfili3
                End If

            ElseIf buff(0) = 3 Then

                If cmbTestTempUnit.SelectedIndex = 0 Then
                    txtValMis.Text = String.Format("{0:0.0}", getFloat(analog_buff, 0)) ' scala 
                    lblTestInizioScala.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(0)) / 10) + cmbTestTempUnit.SelectedItem
                    lblTestFondoScala.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(1)) / 10) + cmbTestTempUnit.SelectedItem
                Else
                    txtValMis.Text = String.Format("{0:0.0}", toF(getFloat(analog_buff, 0))) ' scala 
                    lblTestInizioScala.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toF(toInt(reg_buff(0)) / 10)) + cmbTestTempUnit.SelectedItem
                    lblTestFondoScala.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toF(toInt(reg_buff(1)) / 10)) + cmbTestTempUnit.SelectedItem
                End If
                lblValMis.Text = cmbTestTempUnit.SelectedItem

                txtCJC.Visible = True
                lblCJCtest.Visible = True
                lblCJCUnit.Visible = True
                cmbTestTempUnit.Visible = True
                If cmbTestTempUnit.SelectedIndex = 0 Then
                    ' The temperature from register 47 is in 1/256 steps, so a toInt result of
                    ' 6400 shows as 25.0, or goes through toF when the second unit is selected.
                    txtCJC.Text = String.Format("{0:0.0}", toInt(bTemp(0)) / 256)
                Else
                    txtCJC.Text = String.Format("{0:0.0}", toF(toInt(bTemp(0)) / 256))
                End If
                lblCJCUnit.Text = cmbTestTempUnit.SelectedItem
                lblTestNfili.Visible = True
                ' In this branch lblTestNfili shows the state of bit 0x200 instead of a wire
                ' count.
                If (reg_buff(2) And &H200) <> 0 Then
                    lblTestNfili.Text = My.Resources.cjcAttivo
                Else
                    lblTestNfili.Text = My.Resources.cjcNonAttivo
                End If
            ElseIf buff(0) = 4 Then

                txtValMis.Text = String.Format("{0:0.0}", getFloat(analog_buff, 0)) ' scala 
                lblValMis.Text = "mV"
                lblTestInizioScala.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(0)) / 10) + lblValMis.Text
                lblTestFondoScala.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(1)) / 10) + lblValMis.Text
                txtCJC.Visible = False
                lblCJCtest.Visible = False
                lblCJCUnit.Visible = False
                cmbTestTempUnit.Visible = False

            ElseIf buff(0) = 5 Then

                txtValMis.Text = String.Format("{0:0.0}", getFloat(analog_buff, 0)) ' scala 
                lblValMis.Text = "%"
                lblTestInizioScala.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(0)) / 10) + lblValMis.Text
                lblTestFondoScala.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(1)) / 10) + lblValMis.Text
                txtCJC.Visible = False
                lblCJCtest.Visible = False
                lblCJCUnit.Visible = False
                cmbTestTempUnit.Visible = False

            ElseIf buff(0) = 6 Then

                txtValMis.Text = String.Format("{0:0.0}", getFloat(analog_buff, 0)) ' scala 
                lblValMis.Text = "uA"
                ' Unlike types 4 and 5, the scale for this type and for the fallback branch is
                ' shown without dividing by 10.
                lblTestInizioScala.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(0))) + lblValMis.Text
                lblTestFondoScala.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(1))) + lblValMis.Text
                txtCJC.Visible = False
                lblCJCtest.Visible = False
                lblCJCUnit.Visible = False
                cmbTestTempUnit.Visible = False


            Else

                txtValMis.Text = String.Format("{0:0.0}", getFloat(analog_buff, 0)) ' scala 
                lblValMis.Text = "mV"
                lblTestInizioScala.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(0))) + lblValMis.Text
                lblTestFondoScala.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(1))) + lblValMis.Text
                txtCJC.Visible = False
                lblCJCtest.Visible = False
                lblCJCUnit.Visible = False
                cmbTestTempUnit.Visible = False

            End If


            ' Bit 0x200 of register index 5 selects manual output: the user's percentage is
            ' written to the device instead of being read from it.
            If (analog_buff(5) And &H200) <> 0 Then 'USCITA IN MANUALE
                txtOutPerc.ReadOnly = False
                lblTestAutMan.Text = My.Resources.outputMAN
                Dim outPerc, outMa As Double
                Dim buffO2() As Byte
                Try
                    ' Text that does not parse counts as 0 %, which the formula turns into 4 mA.
                    outPerc = Double.Parse(txtOutPerc.Text)
                Catch ex As Exception
                    outPerc = 0
                End Try
                'controlo sta nel resto da -5 a 105 max min
                If outPerc < -5 Then
                    outPerc = -5
                    txtOutPerc.Text = String.Format("{0:0.0}", outPerc)
                End If
                If outPerc > 105 Then
                    outPerc = 105
                    txtOutPerc.Text = String.Format("{0:0.0}", outPerc)
                End If
                ' The range maps linearly onto 4–20 mA, so 50 % gives 12 mA. The clamp limits of
                ' -5 and 105 % give 3.2 and 20.8 mA.
                outMa = (outPerc / 100 * 16) + 4
                txtOutmA.Text = String.Format("{0:0.00}", outMa)

                ' The setpoint is sent in µA, so 12 mA is written as 12000 to register 24. The
                ' write has to happen here, before the port is closed below.
                buffO2 = mRtu.Write_Single_Register(24, CInt(outMa * 1000))
                txtOutPerc.BackColor = Color.Violet
                Panel14.BackColor = Color.Violet

            Else
                txtOutPerc.ReadOnly = True
                Dim outMa As Double
                ' In automatic mode the output current is read in µA and converted back to a
                ' percentage. For example, 12000 gives 12.00 mA and (12 − 4) / 16 × 100 = 50 %,
                ' clamped to the same -5..105 range.
                outMa = toInt(analog_buff(2)) / 1000
                txtOutmA.Text = String.Format("{0:0.00}", outMa)
                lblTestAutMan.Text = My.Resources.outputAUT
                Dim tmpPerc As Double = ((outMa - 4) / 16) * 100
                If tmpPerc < -5 Then tmpPerc = -5
                If tmpPerc > 105 Then tmpPerc = 105
                txtOutPerc.Text = String.Format("{0:0.0}", tmpPerc)
                txtOutPerc.BackColor = Color.LightSkyBlue
                Panel14.BackColor = Color.LightSkyBlue
            End If
            pBarTest.Value = 100

            ' The port is closed only on this success path. The flag panels below use the
            ' already-read analog_buff and need no further traffic.
            mCom.Serial_Close()

            If (analog_buff(4) And &H8000) <> 0 Then : pnlFlag15.BackColor = Color.Red : Else : pnlFlag15.BackColor = Color.DarkGray : End If
            If (analog_buff(4) And &H4000) <> 0 Then : pnlFlag14.BackColor = Color.Red : Else : pnlFlag14.BackColor = Color.DarkGray : End If
            If (analog_buff(4) And &H1000) <> 0 Then : pnlFlag12.BackColor = Color.Red : Else : pnlFlag12.BackColor = Color.DarkGray : End If
            If (analog_buff(4) And &H800) <> 0 Then : pnlFlag11.BackColor = Color.Red : Else : pnlFlag11.BackColor = Color.DarkGray : End If
            If (analog_buff(4) And &H400) <> 0 Then : pnlFlag10.BackColor = Color.Red : Else : pnlFlag10.BackColor = Color.DarkGray : End If
            If (analog_buff(4) And &H200) <> 0 Then : pnlFlag9.BackColor = Color.Red : Else : pnlFlag9.BackColor = Color.DarkGray : End If
            If (analog_buff(4) And &H100) <> 0 Then : pnlFlag8.BackColor = Color.Red : Else : pnlFlag8.BackColor = Color.DarkGray : End If
            ' The mask 0x73 joins bits 0, 1, 4, 5 and 6 into the single pnlFlagInterno panel. Each
            ' of the other panels shows exactly one bit.
            If (analog_buff(4) And &H73) <> 0 Then : pnlFlagInterno.BackColor = Color.Red : Else : pnlFlagInterno.BackColor = Color.DarkGray : End If
            If (analog_buff(4) And &H8) <> 0 Then : pnlFlag3.BackColor = Color.Red : Else : pnlFlag3.BackColor = Color.DarkGray : End If

            Return True

        Catch ex As Exception
            ' Any exception thrown during the reads, the label formatting or the write ends the
            ' test the same way an empty reply does.
            endRcvTest()
            Return False
        End Try

    End Function


#End Region


End Class
