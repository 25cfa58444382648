' Saves and loads device configuration in one section of an INI file, and sends a configuration to
' a device over Modbus RTU on a serial port. Each loader reads the keys its matching saver writes,
' passes them to setStato routines and then calls setStato9 with zeroed parameters. Each send
' routine opens the port, sets up mRtu, gets the register values from a getDatiXmodbus routine and
' writes them. sendModbus and sendModbusK121 also stream a data file and the tag text, and every
' send routine ends with a write to register 27. The serial port mCom and the Modbus object mRtu
' are shared form state, and every send exit shown either closes the port itself or goes through
' endSendModbusErr or endSendModbusErrFile, which close it.
Imports System.IO.Ports
Imports System.Threading
Imports System.IO
Imports Controlli

Partial Public Class FormProceduraGuidata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the keys saveCfgFileK121 writes and applies them through setStato19 and setStato20,
    ''' then setStato9. Here giunto is the CJC value, in the slot where the T120 and K120 loaders pass
    ''' the input filter.
    ''' </summary>
    Private Sub loadCfgDaFileK121(ByVal f As String)
        Dim ts, sennumfili As Integer
        Dim INIZIOSCALA, FONDOSCALA, OFFSETV As Single
        Dim unit, giunto, outmode, outscale, fault, filter, j3open As Integer

        ' The result of each read is converted on assignment to the Integer or Single type of its
        ' local.
        ts = clsINI.INI_LEGGI(f, sezGenerale, keySensor, "")
        unit = clsINI.INI_LEGGI(f, sezGenerale, keyUnitSensor, "")

        ' The stored wire count is a flag, not the combo index: the savers write 0 when the combo
        ' index is 1 and 1 otherwise. That flag reaches setStato19 unchanged.
        sennumfili = clsINI.INI_LEGGI(f, sezGenerale, keyNfili, "")
        OFFSETV = clsINI.INI_LEGGI(f, sezGenerale, keyOffset, "")
        INIZIOSCALA = clsINI.INI_LEGGI(f, sezGenerale, keyInizioScala, "")
        FONDOSCALA = clsINI.INI_LEGGI(f, sezGenerale, keyFondoScala, "")
        giunto = clsINI.INI_LEGGI(f, sezGenerale, keyCJC, "")
        outmode = clsINI.INI_LEGGI(f, sezGenerale, keyOutInv, "")
        outscale = clsINI.INI_LEGGI(f, sezGenerale, keyOutOver, "")
        fault = clsINI.INI_LEGGI(f, sezGenerale, keyOutFault, "")
        filter = clsINI.INI_LEGGI(f, sezGenerale, keyFilter, "")
        j3open = clsINI.INI_LEGGI(f, sezGenerale, keyJ3open, "")

        ' ts holds the stored sensor value, which saveCfgFileK121 took from the sensorsValueK121
        ' table. It is not a combo index.
        setStato19(ts, unit, INIZIOSCALA, FONDOSCALA, OFFSETV, giunto, sennumfili, False)
        ' The sensor index passed here is read from Inpt_typeK121 after setStato19 has run, not
        ' from the file.
        setStato20(Inpt_typeK121.SelectedIndex, j3open, outmode, outscale, fault, filter)
        ' All three loaders end with the same call: a two-element array (indices 0 and 1) of
        ' zeros, step 0 and empty text.
        Dim parStato9(1) As Integer
        parStato9(0) = 0
        parStato9(1) = 0
        setStato9(0, parStato9, "")
    End Sub

    ''' <summary>
    ''' Reads the keys saveCfgFileT120 writes. Unlike the K121 loader it reads keyInputFilter, has
    ''' no keyCJC or keyJ3open, and applies the input values before the output values.
    ''' </summary>
    Private Sub loadCfgDaFileT120(ByVal f As String)
        Dim ts, sennumfili As Integer
        Dim INIZIOSCALA, FONDOSCALA, OFFSETV As Single
        Dim unit, inpfilter, outmode, outscale, fault, filter As Integer

        ts = clsINI.INI_LEGGI(f, sezGenerale, keySensor, "")
        unit = clsINI.INI_LEGGI(f, sezGenerale, keyUnitSensor, "")
        sennumfili = clsINI.INI_LEGGI(f, sezGenerale, keyNfili, "")
        OFFSETV = clsINI.INI_LEGGI(f, sezGenerale, keyOffset, "")
        INIZIOSCALA = clsINI.INI_LEGGI(f, sezGenerale, keyInizioScala, "")
        FONDOSCALA = clsINI.INI_LEGGI(f, sezGenerale, keyFondoScala, "")
        inpfilter = clsINI.INI_LEGGI(f, sezGenerale, keyInputFilter, "")
        outmode = clsINI.INI_LEGGI(f, sezGenerale, keyOutInv, "")
        outscale = clsINI.INI_LEGGI(f, sezGenerale, keyOutOver, "")
        fault = clsINI.INI_LEGGI(f, sezGenerale, keyOutFault, "")
        filter = clsINI.INI_LEGGI(f, sezGenerale, keyFilter, "")


        ' setStato13 takes the sensor and input values and setStato14 the output values. The same
        ' split is used in the K120 loader.
        setStato13(ts, unit, INIZIOSCALA, FONDOSCALA, OFFSETV, inpfilter, sennumfili)
        setStato14(outmode, outscale, fault, filter)
        Dim parStato9(1) As Integer
        parStato9(0) = 0
        parStato9(1) = 0
        setStato9(0, parStato9, "")
    End Sub

    ''' <summary>
    ''' Same reads as the T120 loader, applied through setStato16 and setStato17. setStato16 gets an
    ''' extra trailing 0.
    ''' </summary>
    Private Sub loadCfgDaFileK120(ByVal f As String)
        Dim ts, sennumfili As Integer
        Dim INIZIOSCALA, FONDOSCALA, OFFSETV As Single
        Dim unit, inpfilter, outmode, outscale, fault, filter As Integer

        ts = clsINI.INI_LEGGI(f, sezGenerale, keySensor, "")
        unit = clsINI.INI_LEGGI(f, sezGenerale, keyUnitSensor, "")
        sennumfili = clsINI.INI_LEGGI(f, sezGenerale, keyNfili, "")
        OFFSETV = clsINI.INI_LEGGI(f, sezGenerale, keyOffset, "")
        INIZIOSCALA = clsINI.INI_LEGGI(f, sezGenerale, keyInizioScala, "")
        FONDOSCALA = clsINI.INI_LEGGI(f, sezGenerale, keyFondoScala, "")
        inpfilter = clsINI.INI_LEGGI(f, sezGenerale, keyInputFilter, "")
        outmode = clsINI.INI_LEGGI(f, sezGenerale, keyOutInv, "")
        outscale = clsINI.INI_LEGGI(f, sezGenerale, keyOutOver, "")
        fault = clsINI.INI_LEGGI(f, sezGenerale, keyOutFault, "")
        filter = clsINI.INI_LEGGI(f, sezGenerale, keyFilter, "")


        setStato16(ts, unit, INIZIOSCALA, FONDOSCALA, OFFSETV, inpfilter, sennumfili, 0)
        setStato17(outmode, outscale, fault, filter)
        Dim parStato9(1) As Integer
        parStato9(0) = 0
        parStato9(1) = 0
        setStato9(0, parStato9, "")
    End Sub

    ''' <summary>
    ''' Writes the same key set that loadCfgDaFileK121 reads. The sensor is stored through the
    ''' sensorsValue table, other combos as their selected index and text boxes as typed.
    ''' </summary>
    Private Sub saveCfgFile(ByVal f As String)
        ' The stored sensor is the table entry at the selected index, so the loader gets a sensor
        ' value rather than a position in the list.
        clsINI.INI_SCRIVI(f, sezGenerale, keySensor, sensorsValue(Inpt_type.SelectedIndex))
        clsINI.INI_SCRIVI(f, sezGenerale, keyUnitSensor, cmbTempUnit.SelectedIndex)
        Dim nfili As Integer = cmbNfili.SelectedIndex
        ' Inverts the index into a flag: index 1 becomes 0, and index 0, 2 or -1 (nothing
        ' selected) becomes 1.
        If nfili = 1 Then nfili = 0 Else nfili = 1
        clsINI.INI_SCRIVI(f, sezGenerale, keyNfili, nfili)
        ' Text is written as typed with no numeric check here. Whether it reads back into a Single
        ' depends on that text.
        clsINI.INI_SCRIVI(f, sezGenerale, keyOffset, txtOffset.Text)
        clsINI.INI_SCRIVI(f, sezGenerale, keyInizioScala, txtInizioScala.Text)
        clsINI.INI_SCRIVI(f, sezGenerale, keyFondoScala, txtFondoScala.Text)
        clsINI.INI_SCRIVI(f, sezGenerale, keyCJC, cmbCJC.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyOutInv, cmbOutInv.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyOutOver, cmbOutOver.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyOutFault, cmbOutFault.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyFilter, cmbFilter.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyJ3open, cmbTestJ3open.SelectedIndex)

    End Sub

    ''' <summary>
    ''' Same keys and transforms as saveCfgFile, taken from the K121 controls and the
    ''' sensorsValueK121 table. loadCfgDaFileK121 reads them back.
    ''' </summary>
    Private Sub saveCfgFileK121(ByVal f As String)
        clsINI.INI_SCRIVI(f, sezGenerale, keySensor, sensorsValueK121(Inpt_typeK121.SelectedIndex))
        clsINI.INI_SCRIVI(f, sezGenerale, keyUnitSensor, cmbTempUnitK121.SelectedIndex)
        Dim nfili As Integer = cmbNfiliK121.SelectedIndex
        If nfili = 1 Then nfili = 0 Else nfili = 1
        clsINI.INI_SCRIVI(f, sezGenerale, keyNfili, nfili)
        clsINI.INI_SCRIVI(f, sezGenerale, keyOffset, txtOffsetK121.Text)
        clsINI.INI_SCRIVI(f, sezGenerale, keyInizioScala, txtInizioScalaK121.Text)
        clsINI.INI_SCRIVI(f, sezGenerale, keyFondoScala, txtFondoScalaK121.Text)
        clsINI.INI_SCRIVI(f, sezGenerale, keyCJC, cmbCJCK121.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyOutInv, cmbOutInvK121.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyOutOver, cmbOutOverK121.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyOutFault, cmbOutFaultK121.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyFilter, cmbFilterK121.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyJ3open, cmbTestJ3openK121.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Stores the sensor combo index directly, with no table lookup. It writes keyInputFilter
    ''' instead of keyCJC and writes no keyJ3open, matching loadCfgDaFileT120.
    ''' </summary>
    Private Sub saveCfgFileT120(ByVal f As String)

        clsINI.INI_SCRIVI(f, sezGenerale, keySensor, cmbSensoreT120.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyUnitSensor, cmbUnitaMisuraT120.SelectedIndex)
        Dim nfili As Integer = cmbNfiliT120.SelectedIndex
        If nfili = 1 Then nfili = 0 Else nfili = 1
        clsINI.INI_SCRIVI(f, sezGenerale, keyNfili, nfili)
        clsINI.INI_SCRIVI(f, sezGenerale, keyOffset, txtOffsetT120.Text)
        clsINI.INI_SCRIVI(f, sezGenerale, keyInizioScala, txtInizioScalaT120.Text)
        ' The end-of-scale text box goes to the same keyFondoScala key used by the other savers.
        clsINI.INI_SCRIVI(f, sezGenerale, keyFondoScala, txtFineScalaT120.Text)
        clsINI.INI_SCRIVI(f, sezGenerale, keyInputFilter, cmbFiltroHzT120.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyOutInv, cmbOutModeT120.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyOutOver, cmbOutOverT120.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyOutFault, cmbOutFaultT120.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyFilter, cmbOutFilterT120.SelectedIndex)

    End Sub

    ''' <summary>
    ''' Same key set as saveCfgFileT120, taken from the K120 controls, and read back by
    ''' loadCfgDaFileK120.
    ''' </summary>
    Private Sub saveCfgFileK120(ByVal f As String)
        clsINI.INI_SCRIVI(f, sezGenerale, keySensor, cmbSensoreK120.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyUnitSensor, cmbUnitaMisuraK120.SelectedIndex)
        Dim nfili As Integer = cmbNfiliK120.SelectedIndex
        If nfili = 1 Then nfili = 0 Else nfili = 1
        clsINI.INI_SCRIVI(f, sezGenerale, keyNfili, nfili)
        clsINI.INI_SCRIVI(f, sezGenerale, keyOffset, txtOffsetK120.Text)
        clsINI.INI_SCRIVI(f, sezGenerale, keyInizioScala, txtInizioScalaK120.Text)
        clsINI.INI_SCRIVI(f, sezGenerale, keyFondoScala, txtFineScalaK120.Text)
        clsINI.INI_SCRIVI(f, sezGenerale, keyInputFilter, cmbFiltroHzK120.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyOutInv, cmbUscitaModoK120.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyOutOver, cmbUscitaOverK120.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyOutFault, cmbUscitaFaultK120.SelectedIndex)
        clsINI.INI_SCRIVI(f, sezGenerale, keyFilter, cmbUscitaFiltroK120.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Returns True only when every frame gets a non-empty response. sh silences the success
    ''' message and the endSendModbusErr message. The error for failed register data and the file
    ''' error from endSendModbusErrFile are shown even when sh is False.
    ''' </summary>
    Public Function sendModbus(ByRef pBar1 As ProgressBar, Optional ByVal sh As Boolean = True) As Boolean

        Try
            ' A port left open by an earlier run is closed first, so Serial_Open always starts
            ' from a closed port.
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            mCom.Serial_Open(cmbModbusCom.SelectedItem, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            ' The open port is attached to mRtu, then mRtu is set to 3 retries, slave address 1
            ' and timeout 300.
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300

            Dim datiConfig() As Integer = {}
            Dim readResult() As Byte = {}

            ' ReDim with upper bound 6 gives 7 elements, indices 0 to 6, which matches the count
            ' of 7 in the block write to register 256.
            ReDim datiConfig(6)
            Dim fn As String = ""

            ' fn starts empty and is used afterwards as the path for downloadFile. On failure the
            ' port is closed here directly, without the send error helpers.
            If Not getDatiXmodbus(datiConfig, fn) Then
                visualizzaMsgErrore(My.Resources.ErroreIni)
                mCom.Serial_Close()
                Return False
            End If

            ' Writes 0xAAAA to register 0x40 (64). An empty response means no valid reply came, so
            ' the send aborts.
            readResult = mRtu.Write_Single_Register(&H40, &HAAAA)
            pBar1.Value = 10

            If readResult.Length = 0 Then
                endSendModbusErr(Nothing, sh)
                Return False
            End If
            ' Waits 300 ms before the configuration block.
            System.Threading.Thread.Sleep(300)

            ' The 7 configuration registers go to addresses 256 to 262.
            readResult = mRtu.Write_Multiple_Register(256, 7, datiConfig)
            pBar1.Value = 20

            If readResult.Length = 0 Then
                endSendModbusErr(Nothing, sh)
                Return False
            End If

            ' downloadFile moves the progress bar from about 20 toward 100 itself. Its failure
            ' message names fn.
            If Not downloadFile(fn, pBar1) Then
                endSendModbusErrFile(Nothing, sh, fn)
                Return False
            End If

            ' The tag is sent after the file, into registers 389 to 420.
            If Not downloadTAG(pBar1) Then
                endSendModbusErr(Nothing, sh)
                Return False
            End If

            System.Threading.Thread.Sleep(1000)

            ' Writes 0x8000 to register 27 as the last frame, after a 1000 ms pause. The bar is
            ' set to 100 before the reply is checked.
            readResult = mRtu.Write_Single_Register(27, &H8000)
            pBar1.Value = 100

            If readResult.Length = 0 Then
                endSendModbusErr(Nothing, sh)
                Return False
            End If

            mCom.Serial_Close()
            If sh Then visualizzaMsg(My.Resources.sendOk)
            Return True
        Catch ex As Exception
            endSendModbusErr(Nothing, sh)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same frame sequence as sendModbus, with registers from getDatiXmodbusK121 and the sendOkK121
    ''' message on success.
    ''' </summary>
    Public Function sendModbusK121(ByRef pBar1 As ProgressBar, Optional ByVal sh As Boolean = True) As Boolean

        Try
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            mCom.Serial_Open(cmbModbusCom.SelectedItem, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300

            Dim datiConfig() As Integer = {}
            Dim readResult() As Byte = {}

            ReDim datiConfig(6)
            Dim fn As String = ""

            If Not getDatiXmodbusK121(datiConfig, fn) Then
                visualizzaMsgErrore(My.Resources.ErroreIni)
                mCom.Serial_Close()
                Return False
            End If

            readResult = mRtu.Write_Single_Register(&H40, &HAAAA)
            pBar1.Value = 10

            If readResult.Length = 0 Then
                endSendModbusErr(Nothing, sh)
                Return False
            End If
            System.Threading.Thread.Sleep(300)

            readResult = mRtu.Write_Multiple_Register(256, 7, datiConfig)
            pBar1.Value = 20

            If readResult.Length = 0 Then
                endSendModbusErr(Nothing, sh)
                Return False
            End If

            If Not downloadFile(fn, pBar1) Then
                endSendModbusErrFile(Nothing, sh, fn)
                Return False
            End If

            If Not downloadTAG(pBar1) Then
                endSendModbusErr(Nothing, sh)
                Return False
            End If

            System.Threading.Thread.Sleep(1000)

            readResult = mRtu.Write_Single_Register(27, &H8000)
            pBar1.Value = 100

            If readResult.Length = 0 Then
                endSendModbusErr(Nothing, sh)
                Return False
            End If

            mCom.Serial_Close()
            If sh Then visualizzaMsg(My.Resources.sendOkK121)
            Return True
        Catch ex As Exception
            endSendModbusErr(Nothing, sh)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' T120 sequence: six registers at 37 first, then 0xCCCC to register 0x40, then 0x8000 to
    ''' register 27. No file or tag is sent.
    ''' </summary>
    Public Function sendModbusT120(ByRef pBar1 As ProgressBar, Optional ByVal sh As Boolean = True) As Boolean

        Try
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            mCom.Serial_Open(cmbModbusCom.SelectedItem, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300

            Dim datiConfig() As Integer = {}
            Dim readResult() As Byte = {}

            ' Upper bound 5 gives 6 elements, matching the count of 6 written from register 37.
            ReDim datiConfig(5)
            Dim fn As String = ""

            If Not getDatiXmodbusT120(datiConfig, fn) Then
                visualizzaMsgErrore(My.Resources.ErroreIni)
                mCom.Serial_Close()
                Return False
            End If

            'write Multiple try in one frane 
            readResult = mRtu.Write_Multiple_Register(37, 6, datiConfig)
            pBar1.Value = 20

            If readResult.Length = 0 Then
                endSendModbusErr(Nothing, sh)
                Return False
            End If

            ' Here the command to register 0x40 follows the data, the reverse of the order in
            ' sendModbus and sendModbusK121.
            readResult = mRtu.Write_Single_Register(&H40, &HCCCC)
            pBar1.Value = 60

            If readResult.Length = 0 Then
                endSendModbusErr(Nothing, sh)
                Return False
            End If

            System.Threading.Thread.Sleep(1000)

            readResult = mRtu.Write_Single_Register(27, &H8000)
            pBar1.Value = 100

            If readResult.Length = 0 Then
                endSendModbusErr(Nothing, sh)
                Return False
            End If

            mCom.Serial_Close()
            If sh Then visualizzaMsg(My.Resources.sendOkT120)
            Return True
        Catch ex As Exception
            endSendModbusErr(Nothing, sh)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same sequence as sendModbusT120, with registers from getDatiXmodbusK120.
    ''' </summary>
    Public Function sendModbusK120(ByRef pBar1 As ProgressBar, Optional ByVal sh As Boolean = True) As Boolean

        Try
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            mCom.Serial_Open(cmbModbusCom.SelectedItem, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300

            Dim datiConfig() As Integer = {}
            Dim readResult() As Byte = {}

            ReDim datiConfig(5)
            Dim fn As String = ""

            If Not getDatiXmodbusK120(datiConfig, fn) Then
                visualizzaMsgErrore(My.Resources.ErroreIni)
                mCom.Serial_Close()
                Return False
            End If

            'write Multiple try in one frane 
            readResult = mRtu.Write_Multiple_Register(37, 6, datiConfig)
            pBar1.Value = 20

            If readResult.Length = 0 Then
                endSendModbusErr(Nothing, sh)
                Return False
            End If

            readResult = mRtu.Write_Single_Register(&H40, &HCCCC)
            pBar1.Value = 60

            If readResult.Length = 0 Then
                endSendModbusErr(Nothing, sh)
                Return False
            End If

            System.Threading.Thread.Sleep(1000)

            readResult = mRtu.Write_Single_Register(27, &H8000)
            pBar1.Value = 100

            If readResult.Length = 0 Then
                endSendModbusErr(Nothing, sh)
                Return False
            End If

            mCom.Serial_Close()
            If sh Then
                visualizzaMsg(My.Resources.sendOkK120)
                ' Or evaluates both values. The warning follows the success message only when sh
                ' is set and either dip value is non-zero.
                If dip1.value <> 0 Or dip2.value <> 0 Then visualizzaMsg(My.Resources.avvertimentoSWk120RTD)
            End If
            Return True
        Catch ex As Exception
            endSendModbusErr(Nothing, sh)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Picks the message by device: the T121 uses sendErr, the T120 and K120 their own messages, and any
    ''' other value the K121 message.
    ''' </summary>
    Private Sub endSendModbusErr(ByVal ex As Exception, ByVal sh As Boolean)
        ' The port is closed even when sh is False, so silent callers still release it.
        If mCom.Serial_isOpen Then mCom.Serial_Close()
        If sh Then
            If device = eDevice.Device_T121 Then
                visualizzaMsgErrore(My.Resources.sendErr)
            ElseIf device = eDevice.Device_T120 Then
                visualizzaMsgErrore(My.Resources.sendErrT120)
            ElseIf device = eDevice.Device_K120 Then
                visualizzaMsgErrore(My.Resources.sendErrK120)
            Else
                visualizzaMsgErrore(My.Resources.sendErrK121)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Unlike endSendModbusErr it ignores sh. The T121 and fallback messages get the file name
    ''' appended, while T120 and K120 reuse their generic send messages.
    ''' </summary>
    Private Sub endSendModbusErrFile(ByVal ex As Exception, ByVal sh As Boolean, ByVal fn As String)
        If mCom.Serial_isOpen Then mCom.Serial_Close()
        If device = eDevice.Device_T121 Then
            visualizzaMsgErrore(My.Resources.sendErrFileT121 & fn)
        ElseIf device = eDevice.Device_T120 Then
            visualizzaMsgErrore(My.Resources.sendErrT120)
        ElseIf device = eDevice.Device_K120 Then
            visualizzaMsgErrore(My.Resources.sendErrK120)
        Else
            visualizzaMsgErrore(My.Resources.sendErrFileK121 & fn)
        End If
    End Sub

    ''' <summary>
    ''' Sends a text file of hex pairs. The first line is skipped, and each following line is
    ''' "field,value" with one trailing character to drop from each part. Five lines become ten
    ''' registers per frame, starting at 272. After the batches, the line at i is sent alone as a
    ''' single register.
    ''' </summary>
    Private Function downloadFile(ByVal nfile As String, ByRef pBar As ProgressBar) As Boolean

        Dim dati() As String = {}
        Dim i, j, n As Integer
        Dim indirizzo As Integer = 272
        Dim readResult() As Byte = {}

        ' A missing or unreadable file throws, and the caller's Catch handles it.
        dati = File.ReadAllLines(nfile)
        i = 1           'salto la prima riga
        n = dati.Length

        Do While i < n
            Dim nList As Integer
            If (i + 5) < n Then
                nList = 5
            Else
                Exit Do
            End If
            Dim datiM() As Integer = {}
            ReDim datiM(((nList * 2) - 1))
            For j = 0 To (nList - 1)
                ' i / n is floating division. With i = 6 and n = 12 this gives 0.5 × 80 + 20 = 60.
                pBar.Value = ((i / n) * 80) + 20
                ' Splits at the first comma. A line without a comma makes IndexOf return -1, and
                ' Substring then throws.
                Dim f As String = dati(i).Substring(0, dati(i).IndexOf(","))
                Dim v As String = dati(i).Substring(dati(i).IndexOf(",") + 1)
                f = f.Trim
                v = v.Trim
                ' Removes the last character after trimming. For example, a field "12X" becomes
                ' "12", which parses as hex 18.
                f = f.Substring(0, f.Length - 1)
                v = v.Substring(0, v.Length - 1)
                ' Each line fills one even slot (field) and the next odd slot (value), so five
                ' lines fill datiM(0) to datiM(9).
                datiM(2 * j) = Int32.Parse(f, Globalization.NumberStyles.HexNumber)
                datiM(2 * j + 1) = Int32.Parse(v, Globalization.NumberStyles.HexNumber)
                i = i + 1
            Next
            readResult = mRtu.Write_Multiple_Register(indirizzo, datiM.Length, datiM)
            If readResult.Length = 0 Then
                Return False
            Else
                ' The address moves on by the 10 registers just written: 272, 282, 292 and so on.
                indirizzo = indirizzo + datiM.Length
            End If
        Loop

        Dim datiM1() As Integer = {}

        ' The closing line holds one hex value, with one trailing character dropped like the
        ' paired fields.
        Dim tmp As String = dati(i).Trim
        tmp = tmp.Substring(0, tmp.Length - 1)
        ReDim datiM1(0)
        datiM1(0) = Int32.Parse(tmp, Globalization.NumberStyles.HexNumber)
        readResult = mRtu.Write_Multiple_Register(indirizzo, 1, datiM1)

        If readResult.Length = 0 Then
            Return False
        End If

        Return True

    End Function

    Private Function downloadTAG(ByRef pBar As ProgressBar) As Boolean
        Dim tagStr As String = txtTAG.Text
        ' Normalises the tag to at least 64 characters. Longer text is cut to 64.
        If (tagStr.Length < 64) Then
            ' The loop runs 65 - length times. A 10-character tag gets 55 spaces and becomes 65
            ' long, and only the first 64 characters are read.
            For i As Integer = 0 To (64 - tagStr.Length)
                tagStr = tagStr + " "
            Next
        Else
            tagStr = tagStr.Substring(0, 64)
        End If
        Dim indirizzo As Integer = 389
        Dim readResult() As Byte = {}
        ' Eight frames of four registers each, two characters per register, cover characters 0 to
        ' 63. Frame i reads characters i*8 to i*8+7 and goes to register 389 + 4*i, up to 417.
        For i As Integer = 0 To 7
            Dim datiTAG(3) As Integer
            For j As Integer = 0 To 3
                ' The first character is the high byte. For example "AB" becomes 65*256 + 66 =
                ' 16706.
                datiTAG(j) = Asc(tagStr(i * 8 + j * 2)) * 256 + Asc(tagStr(i * 8 + j * 2 + 1))
            Next
            readResult = mRtu.Write_Multiple_Register(indirizzo, datiTAG.Length, datiTAG)
            If readResult.Length = 0 Then
                Return False
            Else
                indirizzo = indirizzo + 4
            End If
        Next
        Return True
    End Function

End Class
