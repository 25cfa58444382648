' Reads and writes the configuration of four instrument kinds (T121, T120, K120, K121) over Modbus
' RTU, chosen by the form-level device field. The getDatiXmodbus functions turn form controls into
' a register image: scale start and end, a packed option word, a filter index and a float offset,
' plus a CRC for T121 and K121. The rcvModbus functions open the serial port through mCom, read
' fixed register blocks through mRtu and decode the same bit positions back into the form through
' the setStato routines. Every receive path closes the port on success, or through endRcvModbusErr
' on failure. The timers repeat the live test reads.
Imports EasyLP_v10plus.Modbus.Modbus_RTU
Imports System.IO
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Threading

Imports MatrixLibrary

Partial Public Class FormProceduraGuidata
    Inherits System.Windows.Forms.Form

#Region "Writing"

    ''' <summary>
    ''' The offset field and correction button only matter for the first wiring choice (index 0, the
    ''' compensated mode). Any other choice disables the button and resets the offset to zero,
    ''' formatted with one decimal for the current culture.
    ''' </summary>
    Private Sub cmbNfili_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNfili.SelectedIndexChanged

        If (cmbNfili.SelectedIndex = 0) Then
            btnCorrezione.Enabled = True
        Else
            btnCorrezione.Enabled = False
            txtOffset.Text = String.Format("{0:0.0}", 0)
        End If

    End Sub

    ''' <summary>
    ''' Dispatches to the write routine for the selected device; any device value other than T121,
    ''' T120 or K120 takes the K121 path. The progress bar is shown only for the duration of the
    ''' call.
    ''' </summary>
    Private Sub Btn_InviaCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_InviaCfg.Click

        Dim rcv As Boolean = False

        pBar1.Visible = True

        If (device = eDevice.Device_T121) Then
            rcv = sendModbus(pBar1, True)
        ElseIf (device = eDevice.Device_T120) Then
            rcv = sendModbusT120(pBar1, True)
        ElseIf (device = eDevice.Device_K120) Then
            rcv = sendModbusK120(pBar1, True)
        Else
            rcv = sendModbusK121(pBar1, True)
        End If

        pBar1.Visible = False

    End Sub

    ''' <summary>
    ''' Fills values with the T120 register image. nfile is not touched here. Any unparsable text
    ''' box makes CSng or toC throw, and the function then returns False with values partly filled.
    ''' </summary>
    Private Function getDatiXmodbusT120(ByRef values() As Integer, ByRef nfile As String) As Boolean

        Try

            Dim nscala As Single
            Dim fscala As Single
            ' Unit index 1 means the entered scale is in Fahrenheit; toC brings it to Celsius
            ' before scaling, so the device always receives Celsius.
            If (cmbUnitaMisuraT120.SelectedIndex = 1) Then 'gradi F
                nscala = toC(txtInizioScalaT120.Text)
                fscala = toC(txtFineScalaT120.Text)
            Else
                nscala = CSng(txtInizioScalaT120.Text)
                fscala = CSng(txtFineScalaT120.Text)
            End If

            'range scala
            values(0) = setInt(CInt(Decimal.Round(CDec(nscala * 10.0), 0)))
            ' Scale values are sent in tenths: 150.0 becomes 1500, and -20.5 rounds to -205.
            values(1) = setInt(CInt(Decimal.Round(CDec(fscala * 10.0), 0)))

            'altre configurazioni
            values(2) = cmbSensoreT120.SelectedIndex * 2048 + cmbOutModeT120.SelectedIndex * 1024 + cmbFiltroHzT120.SelectedIndex * 512 + cmbOutOverT120.SelectedIndex * 128 + cmbOutFaultT120.SelectedIndex * 64
            ' Wiring index 0 sets bit 8 and sends the user's offset. Index 1 leaves bit 8 clear
            ' with a zero offset. Any other index also sets bit 8, but forces the offset to zero.
            ' With 2688 above, index 0 gives 2944 (&HB80).
            If (cmbNfiliT120.SelectedIndex = 0) Then
                'nfili compensati
                values(2) = values(2) Or 256   '&H100
                'offset per compensare termo
                setFloat(values, 4, CSng(txtOffsetT120.Text))
            ElseIf (cmbNfiliT120.SelectedIndex = 1) Then
                'nfili senza compensazione
                setFloat(values, 4, 0.0)
            Else

                'nfili senza RCJ
                values(2) = values(2) Or 256   '&H100
                ' setFloat stores the offset starting at position 4; the read side recovers it
                ' with getFloat from the same position.
                setFloat(values, 4, 0.0)

            End If

            'Uscita Filtro
            values(3) = cmbOutFilterT120.SelectedIndex

            ' No CRC is computed for T120, so values(6) keeps whatever the caller put there.
            getDatiXmodbusT120 = True

        Catch ex As Exception
            getDatiXmodbusT120 = False
        End Try

    End Function

    ''' <summary>
    ''' Same layout as the T120 builder, read from the K120 controls: scale in tenths at 0 and 1,
    ''' packed options at 2, filter at 3 and offset from 4. It also computes no CRC and leaves nfile
    ''' unchanged.
    ''' </summary>
    Private Function getDatiXmodbusK120(ByRef values() As Integer, ByRef nfile As String) As Boolean

        Try

            Dim nscala As Single
            Dim fscala As Single
            If (cmbUnitaMisuraK120.SelectedIndex = 1) Then 'gradi F
                nscala = toC(txtInizioScalaK120.Text)
                fscala = toC(txtFineScalaK120.Text)
            Else
                nscala = CSng(txtInizioScalaK120.Text)
                fscala = CSng(txtFineScalaK120.Text)
            End If

            'range scala
            values(0) = setInt(CInt(Decimal.Round(CDec(nscala * 10.0), 0)))
            values(1) = setInt(CInt(Decimal.Round(CDec(fscala * 10.0), 0)))

            'altre configurazioni
            values(2) = cmbSensoreK120.SelectedIndex * 2048 + cmbUscitaModoK120.SelectedIndex * 1024 + cmbFiltroHzK120.SelectedIndex * 512 + cmbUscitaOverK120.SelectedIndex * 128 + cmbUscitaFaultK120.SelectedIndex * 64
            ' Identical wiring rule to T120: bit 8 is set for index 0 and for any index above 1,
            ' and only index 0 carries a nonzero offset.
            If (cmbNfiliK120.SelectedIndex = 0) Then
                'nfili compensati
                values(2) = values(2) Or 256   '&H100
                'offset per compensare termo
                setFloat(values, 4, CSng(txtOffsetK120.Text))
            ElseIf (cmbNfiliK120.SelectedIndex = 1) Then
                'nfili senza compensazione
                setFloat(values, 4, 0.0)
            Else

                'nfili senza RCJ
                values(2) = values(2) Or 256   '&H100
                setFloat(values, 4, 0.0)

            End If

            'Uscita Filtro
            values(3) = cmbUscitaFiltroK120.SelectedIndex

            getDatiXmodbusK120 = True

        Catch ex As Exception
            getDatiXmodbusK120 = False
        End Try

    End Function

    ''' <summary>
    ''' Builds the T121 image. The input type chosen in Inpt_type names an INI section, and that
    ''' section supplies a numeric type code and a file name. The file must exist next to the INI
    ''' file, or the function returns False before anything is written into values. On success,
    ''' nfile holds the full path. A non-numeric type code makes CInt throw, and the function
    ''' returns False.
    ''' </summary>
    Private Function getDatiXmodbus(ByRef values() As Integer, ByRef nfile As String) As Boolean

        Try

            'leggo il file dalla tabella INI
            Dim tipo As String = clsINI.INI_LEGGI(inifile, Inpt_type.SelectedItem, keyType, "")
            nfile = clsINI.INI_LEGGI(inifile, Inpt_type.SelectedItem, keyFile, "")
            'costruisco il path assoluto
            nfile = Path.Combine(Path.GetDirectoryName(inifile), nfile)

            'verifico esistenza file
            If (System.IO.File.Exists(nfile) = False) Then getDatiXmodbus = False : Exit Function

            'vado a leggere il tipo di input...in base al tipo sceglierò se settare o meno le variabili grezze
            Dim tipo_num As Integer = CInt(tipo)

            'converte le temperature se sono in F nella tabella dati
            Dim nscala As Single
            ' Only type codes 1, 2 and 3 are temperature inputs, so the Fahrenheit conversion
            ' applies only to them; for other types the scale text is taken as entered.
            Dim fscala As Single

            ' With type 2 and unit index 1, entering 32 and 212 gives 0 and 100 after toC, and so
            ' registers 0 and 1000.
            If (tipo_num = 1 Or tipo_num = 2 Or tipo_num = 3) Then       'pt100 2 e 3 fili
                If (cmbTempUnit.SelectedIndex = 1) Then 'gradi F
                    nscala = toC(txtInizioScala.Text)
                    fscala = toC(txtFondoScala.Text)
                Else
                    nscala = CDbl(txtInizioScala.Text)
                    fscala = CDbl(txtFondoScala.Text)
                End If
            Else
                nscala = CDbl(txtInizioScala.Text)
                fscala = CDbl(txtFondoScala.Text)
            End If

            ' Types 6 and 7 are sent in whole units, so 1500 stays 1500. All others are sent in
            ' tenths, matching the divisor rcvModbus uses when reading back.
            If (tipo_num = 6 Or tipo_num = 7) Then  'SG e PT]
                values(0) = setInt(CInt(Decimal.Round(CDec(nscala * 1.0), 0)))
                values(1) = setInt(CInt(Decimal.Round(CDec(fscala * 1.0), 0)))
            Else
                'altre unita
                values(0) = setInt(CInt(Decimal.Round(CDec(nscala * 10.0), 0)))
                values(1) = setInt(CInt(Decimal.Round(CDec(fscala * 10.0), 0)))
            End If

            'altre configurazioni
            values(2) = cmbTestJ3open.SelectedIndex * 2048 + cmbOutInv.SelectedIndex * 1024 + cmbCJC.SelectedIndex * 512 + cmbOutOver.SelectedIndex * 128 + cmbOutFault.SelectedIndex * 64

            ' For 2- and 3-wire types the wiring combo decides bit 8 and the offset, as in the
            ' T120 rule. A Fahrenheit offset goes through toDC rather than toC.
            If (tipo_num = 1 Or tipo_num = 2) Then 'pt100 2 e 3 fili
                If (cmbNfili.SelectedIndex = 0) Then

                    'nfili compensati
                    values(2) = values(2) Or 256   '&H100
                    'offset per compensare termo
                    If (cmbTempUnit.SelectedIndex = 0) Then
                        ' An offset of 0.5 with Celsius selected is stored unchanged as a float at
                        ' 4 and 5.
                        setFloat(values, 4, CSng(txtOffset.Text))
                    Else
                        setFloat(values, 4, toDC(CSng(txtOffset.Text)))
                    End If


                ElseIf (cmbNfili.SelectedIndex = 1) Then

                    'nfili senza compensazione
                    setFloat(values, 4, 0)

                Else

                    'nfili senza RCJ
                    values(2) = values(2) Or 256   '&H100
                    ' Bit 8 set with a zero offset is the third wiring choice; the device receives
                    ' the flag but no offset.
                    setFloat(values, 4, 0)

                End If
            ElseIf (tipo_num = 3) Then     'pt100_4fili

                ' The 4-wire type ignores the wiring combo and never sets bit 8, but still sends
                ' the user's offset.
                If (cmbTempUnit.SelectedIndex = 0) Then
                    setFloat(values, 4, CSng(txtOffset.Text))
                Else
                    setFloat(values, 4, toDC(CSng(txtOffset.Text)))
                End If
            Else
                ' Types other than 1, 2 and 3 always send a zero offset.
                setFloat(values, 4, 0.0)
            End If

            'Uscita Filtro
            values(3) = cmbFilter.SelectedIndex
            'CRC
            values(6) = CRC_16(values, 6, 0)

            ' values(6) now holds CRC_16 over positions 0 to 5 with mode 0, so a change to any
            ' earlier field must happen before that CRC line.
            getDatiXmodbus = True

        Catch ex As Exception
            getDatiXmodbus = False
        End Try

    End Function

    ''' <summary>
    ''' The K121 counterpart of getDatiXmodbus: the same INI lookup, file check, scaling rules, bit
    ''' packing and CRC, read from the K121 controls.
    ''' </summary>
    Private Function getDatiXmodbusK121(ByRef values() As Integer, ByRef nfile As String) As Boolean

        Try

            'leggo il file dalla tabella INI
            Dim tipo As String = clsINI.INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keyType, "")
            nfile = clsINI.INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keyFile, "")
            'costruisco il path assoluto
            nfile = Path.Combine(Path.GetDirectoryName(inifile), nfile)

            'verifico esistenza file
            If (System.IO.File.Exists(nfile) = False) Then getDatiXmodbusK121 = False : Exit Function

            'vado a leggere il tipo di input...in base al tipo sceglierò se settare o meno le variabili grezze
            Dim tipo_num As Integer = CInt(tipo)

            'converte le temperature se sono in F nella tabella dati
            Dim nscala As Single
            ' Types 1 to 3 convert from Fahrenheit when unit index 1 is chosen; others pass
            ' through unchanged.
            Dim fscala As Single

            ' Example: type 4 with scale 4 and 20 takes the else branch and sends 40 and 200 in
            ' tenths.
            If (tipo_num = 1 Or tipo_num = 2 Or tipo_num = 3) Then       'pt100 2 e 3 fili
                If (cmbTempUnitK121.SelectedIndex = 1) Then 'gradi F
                    nscala = toC(txtInizioScalaK121.Text)
                    fscala = toC(txtFondoScalaK121.Text)
                Else
                    nscala = CDbl(txtInizioScalaK121.Text)
                    fscala = CDbl(txtFondoScalaK121.Text)
                End If
            Else
                nscala = CDbl(txtInizioScalaK121.Text)
                fscala = CDbl(txtFondoScalaK121.Text)
            End If

            ' Whole units for types 6 and 7, tenths otherwise; rcvModbusK121 always divides by 10
            ' when reading back.
            If (tipo_num = 6 Or tipo_num = 7) Then  'SG e PT]
                values(0) = setInt(CInt(Decimal.Round(CDec(nscala * 1.0), 0)))
                values(1) = setInt(CInt(Decimal.Round(CDec(fscala * 1.0), 0)))
            Else
                'altre unita
                values(0) = setInt(CInt(Decimal.Round(CDec(nscala * 10.0), 0)))
                values(1) = setInt(CInt(Decimal.Round(CDec(fscala * 10.0), 0)))
            End If

            'altre configurazioni
            values(2) = cmbTestJ3openK121.SelectedIndex * 2048 + cmbOutInvK121.SelectedIndex * 1024 + cmbCJCK121.SelectedIndex * 512 + cmbOutOverK121.SelectedIndex * 128 + cmbOutFaultK121.SelectedIndex * 64

            ' Same wiring rule as T121, with one difference: in the compensated mode a zero offset
            ' is replaced by 0.001 before sending.
            If (tipo_num = 1 Or tipo_num = 2) Then 'pt100 2 e 3 fili
                If (cmbNfiliK121.SelectedIndex = 0) Then

                    'nfili compensati
                    values(2) = values(2) Or 256   '&H100
                    'offset per compensare termo
                    If (CSng(txtOffsetK121.Text) = 0) Then
                        ' The text box itself is rewritten, so the user sees 0.001 afterwards and
                        ' later sends reuse it.
                        txtOffsetK121.Text = CStr(0.001)
                    End If
                    If (cmbTempUnitK121.SelectedIndex = 0) Then
                        setFloat(values, 4, CSng(txtOffsetK121.Text))
                    Else
                        setFloat(values, 4, toDC(CSng(txtOffsetK121.Text)))
                    End If


                ElseIf (cmbNfiliK121.SelectedIndex = 1) Then

                    'nfili senza compensazione
                    setFloat(values, 4, 0)

                Else

                    'nfili senza RCJ
                    values(2) = values(2) Or 256   '&H100
                    ' Third wiring choice: bit 8 set and a zero offset.
                    setFloat(values, 4, 0)

                End If
            ElseIf (tipo_num = 3) Then     'pt100_4fili

                ' The 4-wire type sends the offset whatever the wiring combo shows.
                If (cmbTempUnitK121.SelectedIndex = 0) Then
                    setFloat(values, 4, CSng(txtOffsetK121.Text))
                Else
                    setFloat(values, 4, toDC(CSng(txtOffsetK121.Text)))
                End If
            Else
                ' Non-RTD types always send a zero offset.
                setFloat(values, 4, 0.0)
            End If

            'Uscita Filtro
            values(3) = cmbFilterK121.SelectedIndex
            'CRC
            values(6) = CRC_16(values, 6, 0)

            ' As with T121, the CRC in position 6 covers positions 0 to 5 and must be computed
            ' last.
            getDatiXmodbusK121 = True

        Catch ex As Exception
            getDatiXmodbusK121 = False
        End Try

    End Function

    ''' <summary>
    ''' Computes the Modbus CRC-16 (initial value &amp;HFFFF, reflected polynomial &amp;HA001 =
    ''' 40961) over the first len registers. Each register is split into two bytes. Mode 0 puts the
    ''' high byte first, as registers travel on the wire; any other mode puts the low byte first.
    ''' Only byte values 0 to 255 are expected in each half.
    ''' </summary>
    Private Function CRC_16(ByVal pintModbus As Integer(), ByVal len As Integer, ByVal mode As Integer) As Integer

        Dim Number As Long
        Dim poly As Long
        Dim i As Integer

        Dim s1() As Byte
        ReDim s1(len * 2 - 1)
        Dim len2 As Integer
        Dim valCarry As Boolean
        Dim crc As Integer


        Dim number2 As Byte

        For i = 0 To len - 1
            If (mode <> 0) Then
                ' With mode nonzero, register &H1234 becomes bytes &H34, &H12; with mode 0 it
                ' becomes &H12, &H34.
                s1(i * 2 + 0) = pintModbus(i) Mod 256
                s1(i * 2 + 1) = pintModbus(i) \ 256
            Else
                s1(i * 2 + 1) = pintModbus(i) Mod 256
                s1(i * 2 + 0) = pintModbus(i) \ 256
            End If
        Next i
        len2 = len * 2
        Number = 65535
        poly = 40961
        ' Each byte is XORed into the low end of the running value, then shifted right eight
        ' times. Whenever the bit shifted out is 1, the running value is XORed with the
        ' polynomial.
        For i = 0 To len2 - 1
            number2 = s1(i)
            Number = Number Xor number2
            For j = 1 To 8
                valCarry = (Number And 1) <> 0
                Number = Number \ 2
                If valCarry Then
                    Number = Number Xor poly      'if the LSB was set XOR with the key
                End If
            Next j
        Next i
        ' Recombining the low and high bytes gives back the same 16-bit value; it is returned as a
        ' plain integer, not byte-swapped.
        crc = (Number And 255) + (Number \ 256) * 256  'Number Hi*256 + Number Lo    
        CRC_16 = crc

    End Function

    ''' <summary>
    ''' Reads the T121 configuration back into the form. Every step must succeed in order. Any empty
    ''' reply ends the read with the error message (when sh is True) and returns False. No form
    ''' update is made until all four blocks are in hand. sh False suppresses both the success and
    ''' the error messages.
    ''' </summary>
    Public Function rcvModbus(ByRef pBar1 As ProgressBar, Optional ByVal sh As Boolean = True) As Boolean

        Try

            If mCom.Serial_isOpen Then mCom.Serial_Close()
            ' The port is reopened each time with 9600 baud, 8N1, no handshake and a 300 ms
            ' timeout. The slave address is 1, with 3 retries.
            mCom.Serial_Open(cmbModbusCom.SelectedItem, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300

            Dim rv1(-1) As Integer
            ' Registers 256 to 262 mirror the seven-value image that getDatiXmodbus builds: the
            ' scale at 0 and 1, options at 2, filter at 3, offset at 4 and 5, and the CRC at 6.
            rv1 = mRtu.Read_Holding_Registers(256, 7)

            pBar1.Value = 20
            If (rv1.Length = 0) Then
                endRcvModbusErr(Nothing, sh)
                rcvModbus = False
                Exit Function
            End If

            Dim rv1_dev(-1) As Integer
            ' In register 273, the low byte gives the input type index for setStato10 and the high
            ' byte the type code used for the scale divisor.
            rv1_dev = mRtu.Read_Holding_Registers(273, 1)

            pBar1.Value = 30
            If (rv1_dev.Length = 0) Then
                endRcvModbusErr(Nothing, sh)
                rcvModbus = False
                Exit Function
            End If

            Dim rv2(-1) As Integer
            rv2 = mRtu.Read_Holding_Registers(35, 2)

            pBar1.Value = 40
            If (rv2.Length = 0) Then
                endRcvModbusErr(Nothing, sh)
                rcvModbus = False
                Exit Function
            End If

            Dim rv3(-1) As Integer
            rv3 = mRtu.Read_Holding_Registers(0, 1)

            pBar1.Value = 60
            If (rv3.Length = 0) Then
                endRcvModbusErr(Nothing, sh)
                rcvModbus = False
                Exit Function
            End If

            Dim devTag As String
            ' getT121tag reads through mRtu, so it must run while the port opened above is still
            ' open.
            devTag = getT121tag(Me.Tag)
            setStato9(rv3(0), rv2, devTag)

            ' The same bit positions written by the builder are extracted back as 0 or 1; for
            ' example, &HB80 gives 1, 0, 1, 0 for bits 11, 10, 7 and 6.
            setStato11((rv1(2) And &H800) \ &H800, (rv1(2) And &H400) \ &H400, (rv1(2) And &H80) \ &H80, (rv1(2) And &H40) \ &H40, rv1(3))
            ' Input types 6 and 7 (high byte of register 273) hold the scale in whole units, the
            ' others in tenths, so 1500 shows as 150.0. getFloat reads the offset back from
            ' registers 4 and 5.
            Dim decimi As Integer = If(rv1_dev(0) \ 256 = 6 Or rv1_dev(0) \ 256 = 7, 1, 10)
            ' Bits 9 and 8 of the option word go to setStato10 as the last two flags; bit 8 is the
            ' wiring flag set when the image is built.
            setStato10(rv1_dev(0) Mod &H100, 0, toInt(rv1(0)) / decimi, toInt(rv1(1)) / decimi, getFloat(rv1, 4), (rv1(2) And &H200) \ &H200, (rv1(2) And &H100) \ &H100, False)
            pBar1.Value = 100
            mCom.Serial_Close()

            If (sh = True) Then
                visualizzaMsg(My.Resources.rcvOk)
            End If

            rcvModbus = True

        Catch ex As Exception
            endRcvModbusErr(ex, sh)
            rcvModbus = False
        End Try

    End Function

    ''' <summary>
    ''' Reads up to 64 characters as 32 registers starting at 389, in eight requests of four. Each
    ''' register gives two characters, high byte first. Any failed request returns an empty string
    ''' and discards what was already read. A first register of 65535 also means no tag.
    ''' </summary>
    Private Function getT121tag(ByRef v() As Integer) As String

        getT121tag = ""
        Dim rv(-1) As Integer
        Dim add As Integer = 389
        For k = 0 To 7

            rv = mRtu.Read_Holding_Registers(add, 4)

            If (rv.Length = 0) Then Return ""
            If (k = 0 And rv.Length > 0 And rv(0) = 65535) Then Return ""
            For i = 0 To 3

                ' Register &H4142 adds "A" then "B".
                getT121tag = getT121tag & Chr(rv(i) \ 256) & Chr(rv(i) Mod 256)

            Next
            add = add + 4
        Next k

    End Function

    ''' <summary>
    ''' The K121 version of rcvModbus reads the same blocks, but always divides the scale by 10.
    ''' setStato20 gets its input type from the current Inpt_typeK121 selection rather than from a
    ''' register.
    ''' </summary>
    Public Function rcvModbusK121(ByRef pBar1 As ProgressBar, Optional ByVal sh As Boolean = True) As Boolean

        Try

            If mCom.Serial_isOpen Then mCom.Serial_Close()
            mCom.Serial_Open(cmbModbusCom.SelectedItem, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300

            Dim rv1(-1) As Integer
            rv1 = mRtu.Read_Holding_Registers(256, 7)

            pBar1.Value = 20
            If (rv1.Length = 0) Then
                endRcvModbusErr(Nothing, sh)
                rcvModbusK121 = False
                Exit Function
            End If

            Dim rv1_dev(-1) As Integer
            rv1_dev = mRtu.Read_Holding_Registers(273, 1)

            pBar1.Value = 30
            If (rv1_dev.Length = 0) Then
                endRcvModbusErr(Nothing, sh)
                rcvModbusK121 = False
                Exit Function
            End If

            Dim rv2(-1) As Integer
            rv2 = mRtu.Read_Holding_Registers(35, 2)

            pBar1.Value = 40
            If (rv2.Length = 0) Then
                endRcvModbusErr(Nothing, sh)
                rcvModbusK121 = False
                Exit Function
            End If

            Dim rv3(-1) As Integer
            rv3 = mRtu.Read_Holding_Registers(0, 1)

            pBar1.Value = 60
            If (rv3.Length = 0) Then
                endRcvModbusErr(Nothing, sh)
                rcvModbusK121 = False
                Exit Function
            End If

            Dim devTag As String
            devTag = getK121tag(Me.Tag)
            setStato9(rv3(0), rv2, devTag)

            ' The low byte of register 273 is the input index, the scale is in tenths, and the
            ' offset is read from positions 4 and 5.
            setStato19(rv1_dev(0) Mod &H100, 0, toInt(rv1(0)) / 10, toInt(rv1(1)) / 10, getFloat(rv1, 4), (rv1(2) And &H200) \ &H200, (rv1(2) And &H100) \ &H100, False)
            setStato20(Inpt_typeK121.SelectedIndex, (rv1(2) And &H800) \ &H800, (rv1(2) And &H400) \ &H400, (rv1(2) And &H80) \ &H80, (rv1(2) And &H40) \ &H40, rv1(3))

            pBar1.Value = 100
            mCom.Serial_Close()

            If (sh = True) Then
                visualizzaMsg(My.Resources.rcvOkK121)
            End If

            rcvModbusK121 = True

        Catch ex As Exception
            endRcvModbusErr(ex, sh)
            rcvModbusK121 = False
        End Try

    End Function

    Private Function getK121tag(ByRef v() As Integer) As String
        ' K121 stores its tag in the same registers as T121, so the T121 reader is reused.
        getK121tag = getT121tag(v)
    End Function

    ''' <summary>
    ''' The T120 read uses a six-register block starting at 37 instead of 256. No register 273 or
    ''' tag is read, so setStato9 gets an empty tag.
    ''' </summary>
    Public Function rcvModbusT120(ByRef pBar1 As ProgressBar, Optional ByVal sh As Boolean = True) As Boolean

        Try

            If mCom.Serial_isOpen Then mCom.Serial_Close()
            mCom.Serial_Open(cmbModbusCom.SelectedItem, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300

            Dim rv1(-1) As Integer
            rv1 = mRtu.Read_Holding_Registers(37, 6)

            pBar1.Value = 20
            If (rv1.Length = 0) Then
                endRcvModbusErr(Nothing, sh)
                rcvModbusT120 = False
                Exit Function
            End If

            Dim rv2(-1) As Integer
            rv2 = mRtu.Read_Holding_Registers(35, 2)

            pBar1.Value = 40
            If (rv2.Length = 0) Then
                endRcvModbusErr(Nothing, sh)
                rcvModbusT120 = False
                Exit Function
            End If

            Dim rv3(-1) As Integer
            rv3 = mRtu.Read_Holding_Registers(0, 1)

            pBar1.Value = 60
            If (rv3.Length = 0) Then
                endRcvModbusErr(Nothing, sh)
                rcvModbusT120 = False
                Exit Function
            End If

            setStato9(rv3(0), rv2, "")
            ' Stato strumento
            setStato14((rv1(2) And &H400) \ &H400, (rv1(2) And &H80) \ &H80, (rv1(2) And &H40) \ &H40, rv1(3))
            ' Stato input
            setStato13((rv1(2) And &H800) \ &H800, 0, toInt(rv1(0)) / 10, toInt(rv1(1)) / 10, getFloat(rv1, 4), (rv1(2) And &H200) \ &H200, (rv1(2) And &H100) \ &H100)
            pBar1.Value = 100
            mCom.Serial_Close()

            If (sh = True) Then
                visualizzaMsg(My.Resources.rcvOkT120)
            End If

            rcvModbusT120 = True

        Catch ex As Exception
            endRcvModbusErr(ex, sh)
            rcvModbusT120 = False
        End Try

    End Function

    ''' <summary>
    ''' Same as rcvModbusT120, plus one more read of register 28, whose value is passed to
    ''' setStato16 as its last argument.
    ''' </summary>
    Public Function rcvModbusK120(ByRef pBar1 As ProgressBar, Optional ByVal sh As Boolean = True) As Boolean

        Try

            If mCom.Serial_isOpen Then mCom.Serial_Close()
            mCom.Serial_Open(cmbModbusCom.SelectedItem, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300

            Dim rv1(-1) As Integer
            rv1 = mRtu.Read_Holding_Registers(37, 6)

            pBar1.Value = 20
            If (rv1.Length = 0) Then
                endRcvModbusErr(Nothing, sh)
                rcvModbusK120 = False
                Exit Function
            End If

            Dim rv2(-1) As Integer
            rv2 = mRtu.Read_Holding_Registers(35, 2)

            pBar1.Value = 40
            If (rv2.Length = 0) Then
                endRcvModbusErr(Nothing, sh)
                rcvModbusK120 = False
                Exit Function
            End If

            Dim rv3(-1) As Integer
            rv3 = mRtu.Read_Holding_Registers(0, 1)

            pBar1.Value = 60
            If (rv3.Length = 0) Then
                endRcvModbusErr(Nothing, sh)
                rcvModbusK120 = False
                Exit Function
            End If

            Dim rv4(-1) As Integer
            rv4 = mRtu.Read_Holding_Registers(28, 1)

            ' This extra read fills the 60 to 80 progress step that the other devices skip.
            pBar1.Value = 80
            If (rv4.Length = 0) Then
                endRcvModbusErr(Nothing, sh)
                rcvModbusK120 = False
                Exit Function
            End If

            setStato9(rv3(0), rv2, "")
            ' Stato strumento
            setStato17((rv1(2) And &H400) \ &H400, (rv1(2) And &H80) \ &H80, (rv1(2) And &H40) \ &H40, rv1(3))
            ' Stato input
            setStato16((rv1(2) And &H800) \ &H800, 0, toInt(rv1(0)) / 10, toInt(rv1(1)) / 10, getFloat(rv1, 4), (rv1(2) And &H200) \ &H200, (rv1(2) And &H100) \ &H100, rv4(0))
            pBar1.Value = 100
            mCom.Serial_Close()

            If (sh = True) Then
                visualizzaMsg(My.Resources.rcvOkK120)
            End If

            rcvModbusK120 = True

        Catch ex As Exception
            endRcvModbusErr(ex, sh)
            rcvModbusK120 = False
        End Try

    End Function

    ''' <summary>
    ''' Shared failure exit for every receive path. It closes the port if it is open, then shows the
    ''' error text for the current device, but only when sh is True.
    ''' </summary>
    Private Sub endRcvModbusErr(ByVal ex As Exception, ByVal sh As Boolean)

        If mCom.Serial_isOpen Then mCom.Serial_Close()
        If (sh = True) Then
            If device = eDevice.Device_T121 Then
                visualizzaMsgErrore(My.Resources.rcvErr)
            ElseIf device = eDevice.Device_T120 Then
                visualizzaMsgErrore(My.Resources.rcvErrT120)
            ElseIf device = eDevice.Device_K120 Then
                visualizzaMsgErrore(My.Resources.rcvErrK120)
            Else
                visualizzaMsgErrore(My.Resources.rcvErrK121)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Asks for a save path with the extension that fits the device and deletes any existing file
    ''' first, so each saver starts from a missing file. A cancelled dialog does nothing. Any
    ''' exception, from the delete or the saver, shows a single save error.
    ''' </summary>
    Private Sub btnSaveCfgFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCfgFile.Click

        Try

            If (device = eDevice.Device_T121) Then
                Dim fs As New SaveFileDialog()
                fs.Title = My.Resources.SelSaveFile
                fs.InitialDirectory = wkdir
                fs.Filter = "T121 (*.t121)|*.t121"

                If fs.ShowDialog() = DialogResult.OK Then
                    Dim Nomefile As String = fs.FileName
                    If File.Exists(Nomefile) Then
                        File.Delete(Nomefile)
                    End If

                    saveCfgFile(Nomefile)
                End If
            ElseIf (device = eDevice.Device_T120) Then
                Dim fs As New SaveFileDialog()
                fs.Title = My.Resources.SelSaveFile
                fs.InitialDirectory = wkdir
                fs.Filter = "T120 (*.t120)|*.t120"

                If fs.ShowDialog() = DialogResult.OK Then
                    Dim Nomefile As String = fs.FileName
                    If (File.Exists(Nomefile) = True) Then
                        File.Delete(Nomefile)
                    End If
                    saveCfgFileT120(Nomefile)
                End If
            ElseIf (device = eDevice.Device_K120) Then
                Dim fs As New SaveFileDialog()
                fs.Title = My.Resources.SelSaveFile
                fs.InitialDirectory = wkdir
                fs.Filter = "K120RTD (*.k120rtd)|*.k120rtd"

                If fs.ShowDialog() = DialogResult.OK Then
                    Dim Nomefile As String = fs.FileName
                    If (File.Exists(Nomefile) = True) Then
                        File.Delete(Nomefile)
                    End If
                    saveCfgFileK120(Nomefile)
                End If
            Else
                Dim fs As New SaveFileDialog()
                fs.Title = My.Resources.SelSaveFile
                fs.InitialDirectory = wkdir
                fs.Filter = "K121 (*.k121)|*.k121"

                If fs.ShowDialog() = DialogResult.OK Then
                    Dim Nomefile As String = fs.FileName
                    If (File.Exists(Nomefile) = True) Then
                        File.Delete(Nomefile)
                    End If
                    saveCfgFileK121(Nomefile)
                End If
            End If
        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.ErrSaveFile)
        End Try

    End Sub

    ''' <summary>
    ''' The timer is stopped during the poll and restarted afterwards whatever rcvTest returns. The
    ''' interval therefore counts from the end of each poll, and a slow poll does not let ticks pile
    ''' up.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Stop()
        If (rcvTest() = False) Then
            Timer2.Start()
        Else
            Timer2.Start()
        End If
        pBarTest.Value = 0
    End Sub

    ''' <summary>
    ''' The same stop, poll and restart cycle for the T120 live test; its progress bar is cleared
    ''' after each poll.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Timer3.Stop()
        If (rcvTestT120() = False) Then
            Timer3.Start()
        Else
            Timer3.Start()
        End If
        pBarT120.Value = 0
    End Sub

    ''' <summary>
    ''' The same cycle for the K120 live test, with pBarK120 reset once the read has finished.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Timer4.Stop()
        If (rcvTestK120() = False) Then
            Timer4.Start()
        Else
            Timer4.Start()
        End If
        pBarK120.Value = 0
    End Sub

#End Region

End Class
