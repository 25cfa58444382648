' Drives a step-by-step wizard form that finds a device over a serial Modbus link, or lets the
' user pick a model offline, and then leads through loading, editing, sending and testing a
' configuration. At load, all designer tab pages move into an array, and only the page indexed by
' stato is ever shown. Most button handlers set stato, call nuovaTab and then choose which
' navigation buttons are enabled. The device field is set either by checkConnected or by the
' offline model buttons. It selects which of four parallel loaders, senders, editing pages and
' test timers is used. Helper functions split 32-bit floats and integers across pairs of 16-bit
' registers, high word first.
Imports ZedGraph
Imports Controlli
Imports System.IO.Ports
Imports System.Globalization

Partial Public Class FormProceduraGuidata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Section and key names used with clsINI.INI_LEGGI on the settings file; GENERAL holds the
    ''' language and working-directory keys read in New and Load.
    ''' </summary>
    Public Shared sezGenerale As String = "GENERAL"
    Public Shared sezHelp As String = "HELP-"
    Public Shared keyUpdate As String = "UPDATE"
    Public Shared keyUpdateName As String = "UPDATE-NAME"
    Public Shared keyWkDir As String = "WORKING DIR"
    Public Shared keyLang As String = "LANGUAGE"
    Public Shared sezSensori As String = "SENSORS-T121"
    Public Shared sezSensoriK121 As String = "SENSORS-K121"

    ''' <summary>
    ''' Key names for sensor and channel entries; being Public Shared, they can be read without a
    ''' form instance.
    ''' </summary>
    Public Shared keyType As String = "TYPE"
    Public Shared keyFile As String = "FILE"
    Public Shared keyScaleMin As String = "SCALEMIN"
    Public Shared keyScaleMax As String = "SCALEMAX"
    Public Shared keyPunti As String = "PUNTI"
    Public Shared keyPuntiCJC As String = "CJCPUNTI"

    Public Shared sezTags As String = "TAGS"

    ''' <summary>
    ''' Each model's default configuration sits beside the executable, with the same extension the
    ''' open-file dialogs filter on; btnNuovaCfg_Click loads these to start a new configuration.
    ''' </summary>
    Public Shared defaultT121INI As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "default.t121")
    Public Shared defaultT120INI As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "default.t120")
    Public Shared defaultK120INI As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "default.k120rtd")
    Public Shared defaultK121INI As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "default.k121")

    Public Shared keySensor As String = "SENSOR"
    Public Shared keyUnitSensor As String = "SENSOR UNIT"
    Public Shared keyNfili As String = "NWIRES"
    Public Shared keyOffset As String = "OFFSET"
    Public Shared keyInizioScala As String = "START SCALE"
    Public Shared keyFondoScala As String = "END SCALE"
    Public Shared keyCJC As String = "CJC"

    Public Shared keyOutInv As String = "OUTINV"
    Public Shared keyOutOver As String = "OUTOVER"
    Public Shared keyOutFault As String = "OUTFAULT"
    Public Shared keyFilter As String = "FILTER"
    Public Shared keyJ3open As String = "J3OPEN"
    Public Shared keySensorOhm As String = "SENSOR RTD OHM"
    Public Shared keyInputFilter As String = "FILTER 50/60Hz"


    ''' <summary>
    ''' mCom holds the serial port, and checkConnected binds mRtu to it through Modbus_setSerial, so
    ''' Modbus reads go out over this same port object.
    ''' </summary>
    Dim mCom As New clsSeriale
    Dim mRtu As New clsModbus

    ''' <summary>
    ''' Every designer page, kept in designer order so that tabs(stato) is the page for wizard step
    ''' stato; filled once in Load.
    ''' </summary>
    Dim tabs() As TabPage = {}
    ''' <summary>
    ''' Current wizard step and index into tabs; 0 is the first page shown.
    ''' </summary>
    Dim stato As Integer = 0
    Dim sezMain As String = "CONFIGURATION"
    Dim keyModel As String = "MODEL"
    ''' <summary>
    ''' Working directory read from the settings file in Load and used as the starting folder of the
    ''' open-file dialogs; empty when the key is missing.
    ''' </summary>
    Dim wkdir As String = ""
    ''' <summary>
    ''' Set True by the Offline button and passed to setOffline, which disables the buttons that
    ''' need a live device.
    ''' </summary>
    Dim offline As Boolean = False
    Dim sensorsValue() As Int32 = {}
    Dim sensorsValueK121() As Int32 = {}

    ''' <summary>
    ''' The two registers read from address 35 after a successful probe; setStatoConnesso prints
    ''' both as the serial number.
    ''' </summary>
    Dim snc() As Int32 = {}
    Dim lastunit As Int32 = -1
    Dim lastunitK121 As Int32 = -1


    Sub New()

        ' Settings file path is CommonDocuments\DORLELIO\DORLELIO\DORLELIO.ini, shared by all
        ' users of the machine.
        inifile = Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments)
        inifile = IO.Path.Combine(inifile, "DORLELIO")
        inifile = IO.Path.Combine(inifile, "DORLELIO")
        inifile = IO.Path.Combine(inifile, "DORLELIO.ini")
        ' The culture has to be set before InitializeComponent so localized resources resolve for
        ' it; a culture name that CreateSpecificCulture rejects throws and falls back to English.
        Try
            cult = clsINI.INI_LEGGI(inifile, sezGenerale, keyLang, "en")
            Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture(cult)
            Threading.Thread.CurrentThread.CurrentUICulture = CultureInfo.CreateSpecificCulture(cult)
        Catch ex As Exception
            cult = "en"
            Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture(cult)
            Threading.Thread.CurrentThread.CurrentUICulture = CultureInfo.CreateSpecificCulture(cult)
        End Try
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Rebuilds a single-precision value from two 16-bit registers, high word at ind and low word
    ''' at ind+1, placing bytes low-first as BitConverter reads them on a little-endian machine. For
    ''' 1.0 the registers hold 16256 (&amp;H3F80) and 0, giving bytes 00 00 80 3F.
    ''' </summary>
    Private Function getFloat(ByRef reply() As Int32, ByVal ind As Int32) As Single
        Dim b(3) As Byte
        b(1) = reply(ind + 1) \ 256
        b(0) = reply(ind + 1) Mod 256
        b(3) = reply(ind + 0) \ 256
        b(2) = reply(ind + 0) Mod 256
        Dim flt As Single = BitConverter.ToSingle(b, 0)
        Return flt
    End Function

    ''' <summary>
    ''' Inverse of getFloat: splits the float's four bytes into a high word at ind and a low word at
    ''' ind+1, so 1.0 writes 16256 then 0; reply must have room up to ind+1.
    ''' </summary>
    Private Sub setFloat(ByRef reply() As Int32, ByVal ind As Int32, ByVal s As Single)
        Dim b() As Byte
        b = BitConverter.GetBytes(s)
        reply(ind + 1) = b(1) * 256 + b(0)
        reply(ind + 0) = b(3) * 256 + b(2)
    End Sub

    ''' <summary>
    ''' Reads a signed 32-bit value from two registers, high word first; when bit 15 of the high
    ''' word is set the combined value is at least 2^31, so 2^32 is subtracted. Registers 65535 and
    ''' 65534 give 4294967294 − 4294967296 = −2.
    ''' </summary>
    Private Function getLong(ByRef reply() As Int32, ByVal ind As Int32) As Int64
        Dim v As Int64
        If reply(ind) And &H8000 Then
            v = reply(ind) * 65536& + reply(ind + 1) - 4294967296&
        Else
            v = reply(ind) * 65536& + reply(ind + 1)
        End If
        Return v
    End Function

    ''' <summary>
    ''' Inverse of getLong: a negative value is first moved into 0..2^32−1 by adding 2^32, then both
    ''' branches split it the same way. −2 becomes 4294967294, stored as 65535 and 65534. v is
    ''' expected in the signed 32-bit range so each word fits 0..65535.
    ''' </summary>
    Private Sub setLong(ByRef reply() As Int32, ByVal ind As Int32, ByVal v As Int64)
        If v < 0 Then
            v = 4294967296& + v
            reply(ind) = v \ 65536
            reply(ind + 1) = v Mod 65536
        Else
            reply(ind) = v \ 65536
            reply(ind + 1) = v Mod 65536
        End If
    End Sub

    ''' <summary>
    ''' Reads one 16-bit register as signed: 65534 (&amp;HFFFE) becomes −2, while 0..32767 pass
    ''' through unchanged.
    ''' </summary>
    Private Function toInt(ByVal v As Int32) As Int32
        If v > &H7FFF Then
            Return v - &H10000
        End If
        Return v
    End Function

    ''' <summary>
    ''' Inverse of toInt: −2 becomes 65534 so it can be stored as an unsigned register value;
    ''' non-negative values pass unchanged.
    ''' </summary>
    Private Function setInt(ByVal v As Int32) As Int32
        If v < 0 Then
            Return &H10000 + v
        End If
        Return v
    End Function

    ''' <summary>
    ''' Shows a modal frmVisualizzaMessaggio given this form's location and size, and returns True
    ''' only when it closes with DialogResult.OK; every other result gives False.
    ''' </summary>
    Function visualizzaConfermaMsg(ByVal s As String) As Boolean
        Dim dlg As New frmVisualizzaMessaggio(2, s, Me.Location, Me.Size)
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Same dialog as visualizzaConfermaMsg with a different first constructor argument; the result
    ''' is not used.
    ''' </summary>
    Sub visualizzaMsg(ByVal s As String)
        Dim dlg As New frmVisualizzaMessaggio(1, s, Me.Location, Me.Size)
        dlg.ShowDialog()
    End Sub

    Sub visualizzaMsgErrore(ByVal s As String)
        Dim dlg As New frmVisualizzaMessaggio(0, s, Me.Location, Me.Size)
        dlg.ShowDialog()
    End Sub


    ''' <summary>
    ''' Probes one port for a supported device. It opens the port at 9600 baud, 8 data bits, no
    ''' parity and one stop bit, then queries Modbus address 1 with one retry and a timeout of 100,
    ''' reading holding registers 0 and 1. On a match it stores register 1 in fw and the
    ''' serial-number registers in snc, updates the title and returns True. The port is closed on
    ''' every return path.
    ''' </summary>
    Private Function checkConnected(ByVal com As String) As Boolean
        Try
            ' A port left open by an earlier call is closed first so it can be reopened with these
            ' settings.
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            mCom.Serial_Open(com, 9600, Parity.None, 8, StopBits.One, 100, Handshake.None)

            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 1
            mRtu.Timeout = 100
            mRtu.Address = 1
            ' Reset before the read, so a port that answers with an unknown code, answers short or
            ' throws leaves device at -1 and the function returns False.
            device = -1
            Dim reply() As Int32 = {}
            reply = mRtu.Read_Holding_Registers(0, 2)
            ' Only a full two-register reply is examined. The high byte of register 0 is compared
            ' against four fixed codes, one per model, and the low byte is ignored; register 0 =
            ' &H3805 gives &H3805 \ 256 = &H38 and selects Device_T121.
            If reply.Length = 2 Then
                If reply(0) \ 256 = &H38 Then
                    device = eDevice.Device_T121
                ElseIf reply(0) \ 256 = &H27 Then
                    device = eDevice.Device_T120
                ElseIf reply(0) \ 256 = &H24 Then
                    device = eDevice.Device_K120
                ElseIf reply(0) \ 256 = &H3E Then
                    device = eDevice.Device_K121
                End If
                If Not device = -1 Then
                    ' Read while the port is still open, before the close below; setStatoConnesso
                    ' later formats both entries.
                    snc = mRtu.Read_Holding_Registers(35, 2)
                    fw = reply(1)
                    mCom.Serial_Close()
                    customDevice()
                    Return True
                End If
            End If
            ' No recognised reply: close the port so the next candidate in an automatic search can
            ' be opened.
            mCom.Serial_Close()
            Return False

        Catch ex As Exception
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Encodes a combo selection as item text, a comma and the index, e.g. item "ABC" at index 3
    ''' gives "ABC,3"; a selection is required, since Items(-1) cannot be read.
    ''' </summary>
    Private Function encodeCmb(ByRef c As ComboBox) As String
        Dim s As String = ""
        s = c.Items(c.SelectedIndex)
        s = s + "," + String.Format("{0}", c.SelectedIndex)
        Return s
    End Function

    ''' <summary>
    ''' Restores only the index: the text after the first comma is converted to an integer, so
    ''' "ABC,3" selects index 3 whatever the item text now is. The index must be valid for the
    ''' combo's current items, and item text with its own comma would put the wrong text after the
    ''' first comma.
    ''' </summary>
    Private Sub decodeCmb(ByRef c As ComboBox, ByVal s As String)
        Dim ind As String = s.Substring(s.IndexOf(",") + 1)
        c.SelectedIndex = ind
    End Sub

    ''' <summary>
    ''' Shows the page for the current stato by swapping out the single visible page; it relies on
    ''' exactly one page being present, as left by Load, so callers must set stato before calling.
    ''' The caption is cleared so no step title appears in the header.
    ''' </summary>
    Private Sub nuovaTab()
        TabControl1.TabPages.RemoveAt(0)
        TabControl1.TabPages.Add(tabs(stato))
        TabControl1.TabPages(0).Text = ""
    End Sub

    Sub FormProceduraGuidata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Removing page 0 on each pass shifts the next page to index 0, so pages A, B, C end up as
        ' tabs(0), tabs(1), tabs(2) and the control is left empty.
        ReDim tabs(TabControl1.TabCount - 1)
        For i As Int32 = 0 To TabControl1.TabCount - 1
            tabs(i) = TabControl1.TabPages(0)
            TabControl1.TabPages.RemoveAt(0)
        Next
        ' Start on page 0 with only Forward enabled.
        stato = 0
        TabControl1.TabPages.Add(tabs(stato))
        TabControl1.TabPages(0).Text = ""

        btnAvanti.Enabled = True
        btnIndietro.Enabled = False

        ' A missing key gives an empty string, which leaves the dialogs' starting folder to the
        ' system default.
        wkdir = clsINI.INI_LEGGI(inifile, sezGenerale, keyWkDir, "")

        ' A failure to load either sensor table shows an error, but loading continues and the
        ' wizard still opens.
        If Not loadSensori() Then
            visualizzaMsgErrore(My.Resources.ErroreIni)
        End If

        If Not loadSensoriK121() Then
            visualizzaMsgErrore(My.Resources.ErroreIni)
        End If

        ' Both input-type combos start on their first entry so they hold a valid selection from
        ' the outset.
        Inpt_type.SelectedIndex = 0

        Inpt_typeK121.SelectedIndex = 0


        btnHome.Enabled = False
        txtStato.Text = My.Resources.StNonConnesso

        Dim ver As Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version()
        ' Minor and build are joined with no separator, so version 1.2.3 shows as "VER 1.23".
        Label_version.Text = String.Format("VER {0}.{1}{2}", ver.Major, ver.Minor, ver.Build)

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the help file beside the executable through the shell's file association.
        Process.Start(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Application.ExecutablePath), "EasyLP.chm"))
    End Sub

    Private Sub setStatoNonTrovato()
        txtStato.Text = My.Resources.StNonConnesso
    End Sub

    ''' <summary>
    ''' Uses the device found by checkConnected; the last branch covers Device_K121 and any other
    ''' value. It needs snc to hold two entries from the probe.
    ''' </summary>
    Private Sub setStatoConnesso()
        If device = eDevice.Device_T121 Then
            visualizzaMsg(My.Resources.ConnessoT121)
            txtStato.Text = My.Resources.StConnessoT121 + String.Format(" SN : {0}{1}", toHexString(snc(0)), toHexString(snc(1)))
        ElseIf device = eDevice.Device_T120 Then
            visualizzaMsg(My.Resources.ConnessoT120)
            txtStato.Text = My.Resources.StConnessoT120 + String.Format(" SN : {0}{1}", toHexString(snc(0)), toHexString(snc(1)))
        ElseIf device = eDevice.Device_K120 Then
            visualizzaMsg(My.Resources.ConnessoK120)
            txtStato.Text = My.Resources.StConnessoK120 + String.Format(" SN : {0}{1}", toHexString(snc(0)), toHexString(snc(1)))
        Else
            visualizzaMsg(My.Resources.ConnessoK121)
            txtStato.Text = My.Resources.StConnessoK121 + String.Format(" SN : {0}{1}", toHexString(snc(0)), toHexString(snc(1)))
        End If
    End Sub

    ''' <summary>
    ''' Shows the chosen model beside the program's name in the window's title.
    ''' </summary>
    Private Sub customDevice()
        If device = eDevice.Device_T121 Then
            Me.Text = My.Application.Info.ProductName + " - " + My.Resources.rpInfoTipoModuloT121
        ElseIf device = eDevice.Device_T120 Then
            Me.Text = My.Application.Info.ProductName + " - " + My.Resources.rpInfoTipoModuloT120
        ElseIf device = eDevice.Device_K120 Then
            Me.Text = My.Application.Info.ProductName + " - " + My.Resources.rpInfoTipoModuloK120
        Else
            Me.Text = My.Application.Info.ProductName + " - " + My.Resources.rpInfoTipoModuloK121
        End If
    End Sub

    ''' <summary>
    ''' Same model dispatch as customDevice, but writes the offline label and model name into the
    ''' status box instead of the title.
    ''' </summary>
    Private Sub setStatoOffline()
        If device = eDevice.Device_T121 Then
            txtStato.Text = My.Resources.StOffline + " " + My.Resources.rpInfoTipoModuloT121
        ElseIf device = eDevice.Device_T120 Then
            txtStato.Text = My.Resources.StOffline + " " + My.Resources.rpInfoTipoModuloT120
        ElseIf device = eDevice.Device_K120 Then
            txtStato.Text = My.Resources.StOffline + " " + My.Resources.rpInfoTipoModuloK120
        Else
            txtStato.Text = My.Resources.StOffline + " " + My.Resources.rpInfoTipoModuloK121
        End If
    End Sub

    ''' <summary>
    ''' Forward moves through the pages by stato. Pages 10-11, 13-14, 16-17 and 19-20 are the two
    ''' editing pages of the T121, T120, K120 and K121. Forward from the second page goes to page 8, and
    ''' Back from 8 returns to that device's second page.
    ''' </summary>
    Private Sub btnAvanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAvanti.Click
        ' Step 0 goes straight to page 2, skipping page 1; Forward has no case for page 2, so it
        ' is disabled there.
        If stato = 0 Then
            stato = 2
            nuovaTab()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
            btnHome.Enabled = True
        ElseIf stato = 4 Then
            If checkConnected(cmbModbusCom.SelectedItem) Then
                Timer1.Stop()
                setStatoConnesso()
                stato = 5
                nuovaTab()
                btnAvanti.Enabled = True
                btnIndietro.Enabled = True
            Else
                visualizzaMsg(My.Resources.NonConnessoT121)
                txtStato.Text = My.Resources.StNonConnesso
            End If
        ElseIf stato = 8 Then
            stato = 5
            nuovaTab()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        ElseIf stato = 9 Then
            If device = eDevice.Device_T121 Then
                stato = 10
                nuovaTab()
                btnAvanti.Enabled = True
                btnIndietro.Enabled = True
            ElseIf device = eDevice.Device_T120 Then
                stato = 13
                nuovaTab()
                btnAvanti.Enabled = True
                btnIndietro.Enabled = True
            ElseIf device = eDevice.Device_K120 Then
                stato = 16
                nuovaTab()
                btnAvanti.Enabled = True
                btnIndietro.Enabled = True
            Else
                stato = 19
                nuovaTab()
                btnAvanti.Enabled = True
                btnIndietro.Enabled = True
            End If

        ElseIf stato = 10 Then
            stato = 11
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 11 Then
            stato = 8
            nuovaTab()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True

        ElseIf stato = 13 Then
            stato = 14
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 14 Then
            stato = 8
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 16 Then
            stato = 17
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 17 Then
            stato = 8
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 19 Then
            stato = 20
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 20 Then
            stato = 8
            nuovaTab()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Back works by explicit page pairs. Leaving the manual-search page 4, page 9 or the test
    ''' pages 12, 15, 18 and 21 stops the matching timer, so no polling continues after its page is
    ''' removed. Steps not listed here, such as 0 and 3, do nothing.
    ''' </summary>
    Private Sub btnIndietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndietro.Click
        If stato = 1 Then
            stato = 2
            nuovaTab()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
            btnHome.Enabled = True
        ElseIf stato = 2 Then
            stato = 0
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = False
            btnHome.Enabled = False
        ElseIf stato = 4 Then
            stato = 2
            nuovaTab()
            Timer1.Stop()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
            setStatoNonTrovato()
        ElseIf stato = 5 Then
            stato = 2
            nuovaTab()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
            setStatoNonTrovato()
        ElseIf stato = 6 Then
            stato = 5
            nuovaTab()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True

        ElseIf stato = 7 Then
            stato = 6
            nuovaTab()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True

        ElseIf stato = 8 Then
            If device = eDevice.Device_T121 Then
                stato = 11
            ElseIf device = eDevice.Device_T120 Then
                stato = 14
            ElseIf device = eDevice.Device_K120 Then
                stato = 17
            Else
                stato = 20
            End If
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 9 Then
            stato = 6
            nuovaTab()
            Timer1.Stop()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True

        ElseIf stato = 10 Then
            stato = 9
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 11 Then
            stato = 10
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 12 Then
            Timer2.Stop()
            stato = 5
            nuovaTab()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True

        ElseIf stato = 13 Then
            stato = 9
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 14 Then
            stato = 13
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 15 Then
            Timer3.Stop()
            stato = 5
            nuovaTab()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True

        ElseIf stato = 16 Then
            stato = 9
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 17 Then
            stato = 16
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 18 Then
            Timer4.Stop()
            stato = 5
            nuovaTab()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        ElseIf stato = 19 Then
            stato = 9
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 20 Then
            stato = 19
            nuovaTab()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 21 Then
            Timer5.Stop()
            stato = 5
            nuovaTab()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Offline choice of T121: sets device to Device_T121 without any connection and shows the module type in
    ''' the status box.
    ''' </summary>
    Private Sub btnT121_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT121.Click
        stato = 5
        nuovaTab()
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True
        device = eDevice.Device_T121
        customDevice()
        setStatoOffline()
    End Sub

    ''' <summary>
    ''' Offline choice for Device_T120, the same steps as btnT121_Click with a different device
    ''' value.
    ''' </summary>
    Private Sub btnT120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT120.Click
        stato = 5
        nuovaTab()
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True
        device = eDevice.Device_T120
        customDevice()
        setStatoOffline()
    End Sub

    ''' <summary>
    ''' Offline choice for Device_K120, the same steps as btnT121_Click with a different device
    ''' value.
    ''' </summary>
    Private Sub btnK120RTD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnK120RTD.Click
        stato = 5
        nuovaTab()
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True
        device = eDevice.Device_K120
        customDevice()
        setStatoOffline()
    End Sub

    ''' <summary>
    ''' Returns to the configuration menu on page 5 without changing device or the connection
    ''' status.
    ''' </summary>
    Private Sub btnTornaMenuCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTornaMenuCfg.Click
        stato = 5
        nuovaTab()
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True
    End Sub

    ''' <summary>
    ''' Automatic search: shows page 3 with both navigation buttons disabled, tries each serial port
    ''' in turn and stops at the first that answers with a known device.
    ''' </summary>
    Private Sub btnRicercaAut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicercaAut.Click
        offline = False
        setOffline(offline)
        stato = 3
        nuovaTab()
        btnIndietro.Enabled = False
        btnAvanti.Enabled = False
        pBarRicercaAut.Value = 0
        ricautComs = mCom.Get_Serial()
        ' Sort followed by Reverse gives descending order by default string comparison, so "COM9"
        ' is tried before "COM3" and "COM10".
        System.Array.Sort(ricautComs)
        System.Array.Reverse(ricautComs)
        If ricautComs.Length > 0 Then
            For c As Int32 = 0 To ricautComs.Length - 1
                ' Progress is set before each probe; with three ports it reads 33, 67 and 100,
                ' because the division gives a Double that is rounded into the integer Value.
                pBarRicercaAut.Value = ((c + 1) * 100) / ricautComs.Length
                If checkConnected(ricautComs(c)) Then
                    ' The combo receives the same sorted list and selects the port that answered,
                    ' so cmbModbusCom shows which port was used.
                    cmbModbusCom.Items.Clear()
                    cmbModbusCom.Items.AddRange(ricautComs)
                    cmbModbusCom.SelectedIndex = c
                    setStatoConnesso()
                    stato = 5
                    nuovaTab()
                    btnIndietro.Enabled = True
                    btnAvanti.Enabled = False
                    Return
                End If
            Next
            ' Every port failed: report it, clear the status and go back to page 2.
            visualizzaMsg(My.Resources.NonTrovato)

            setStatoNonTrovato()
            stato = 2
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        Else
            ' With no ports at all it returns to page 2 without a message.
            stato = 2
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Manual search fills the port combo at once; Timer1 then keeps refreshing it until Forward
    ''' connects or Back leaves the page.
    ''' </summary>
    Private Sub btnRicercaMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        stato = 4
        nuovaTab()
        ricercaComs()
        Timer1.Start()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True
        offline = False
        setOffline(offline)
    End Sub

    Private Sub btnOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffline.Click
        stato = 1
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = False
        offline = True
        setOffline(offline)
        ' device stays -1 until one of the offline model buttons sets it.
        device = -1
    End Sub

    ''' <summary>
    ''' Switches the four buttons that talk to the device as a group, disabling them when b is True.
    ''' </summary>
    Private Sub setOffline(ByVal b As Boolean)
        If b Then
            btnTestCfg.Enabled = False
            btnLoadS311A.Enabled = False
            btnSendS311A.Enabled = False
            Btn_InviaCfg.Enabled = False
        Else
            btnTestCfg.Enabled = True
            btnLoadS311A.Enabled = True
            btnSendS311A.Enabled = True
            Btn_InviaCfg.Enabled = True
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ricercaComs()
    End Sub

    ''' <summary>
    ''' Rebuilds the port list, keeping the previous selection index if it still fits and otherwise
    ''' selecting the first port. If the list shrinks from 3 ports to 2 while index 2 is selected,
    ''' index 0 is chosen; with no selection (-1) the combo stays unselected.
    ''' </summary>
    Private Sub ricercaComs()
        Dim s As Int32 = cmbModbusCom.SelectedIndex
        cmbModbusCom.Items.Clear()
        cmbModbusCom.Items.AddRange(mCom.Get_Serial())
        If s < cmbModbusCom.Items.Count Then
            cmbModbusCom.SelectedIndex = s
        Else
            If cmbModbusCom.Items.Count > 0 Then cmbModbusCom.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Starts a new configuration from the model's default file and moves to page 9. stato changes
    ''' only after the loader returns, so an exception shows ErrLoadFileDef and leaves the current
    ''' page in place.
    ''' </summary>
    Private Sub btnNuovaCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovaCfg.Click
        Try
            If device = eDevice.Device_T121 Then
                loadCfgDaFile(FormProceduraGuidata.defaultT121INI)
            ElseIf device = eDevice.Device_T120 Then
                loadCfgDaFileT120(FormProceduraGuidata.defaultT120INI)
            ElseIf device = eDevice.Device_K120 Then
                loadCfgDaFileK120(FormProceduraGuidata.defaultK120INI)
            Else
                loadCfgDaFileK121(FormProceduraGuidata.defaultK121INI)
            End If
            stato = 9
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.ErrLoadFileDef)
        End Try
    End Sub

    Private Sub btnModCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModCfg.Click
        stato = 6
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = False
    End Sub

    ''' <summary>
    ''' Each model has its own test page and timer. The matching setStartTest helper resets oldts to
    ''' -1, selects the first unit and starts that timer, and Back from the test page stops it.
    ''' </summary>
    Private Sub btnTestCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestCfg.Click
        If device = eDevice.Device_T121 Then
            stato = 12
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            setStartTest()
        ElseIf device = eDevice.Device_T120 Then
            stato = 15
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            setStartTestT120()
        ElseIf device = eDevice.Device_K120 Then
            stato = 18
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            setStartTestK120()
        Else
            stato = 21
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            setStartTestK121()
        End If
    End Sub

    ''' <summary>
    ''' Timer2 drives the T121 test page; the T120, K120 and K121 helpers below use Timer3, Timer4
    ''' and Timer5.
    ''' </summary>
    Private Sub setStartTest()
        oldts = -1
        cmbTestTempUnit.SelectedIndex = 0
        Timer2.Start()
    End Sub

    Private Sub setStartTestT120()
        oldts = -1
        cmbUnitaMisuraTT120.SelectedIndex = 0
        Timer3.Start()
    End Sub

    Private Sub setStartTestK120()
        oldts = -1
        cmbUnitaMisuraTK120.SelectedIndex = 0
        Timer4.Start()
    End Sub

    Private Sub setStartTestK121()
        oldts = -1
        cmbTempUnitK121.SelectedIndex = 0
        Timer5.Start()
    End Sub

    ''' <summary>
    ''' Opens a file with the current model's extension, starting in wkdir, and moves to page 7.
    ''' Cancelling the dialog stays on the page, and any exception from the dialog or loader shows
    ''' ErrLoadFile.
    ''' </summary>
    Private Sub btnLoadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadFile.Click
        Try
            If device = eDevice.Device_T121 Then
                Dim dlg As New OpenFileDialog
                dlg.CheckFileExists = True
                dlg.Multiselect = False
                dlg.Title = My.Resources.SelLoadFile
                dlg.InitialDirectory = wkdir
                dlg.Filter = "T121 (*.t121) |*.t121"
                If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim fl As String = dlg.FileName
                    loadCfgDaFile(fl)
                    stato = 7
                    nuovaTab()
                    btnIndietro.Enabled = True
                    btnAvanti.Enabled = False
                End If
            ElseIf device = eDevice.Device_T120 Then
                Dim dlg As New OpenFileDialog
                dlg.CheckFileExists = True
                dlg.Multiselect = False
                dlg.Title = My.Resources.SelLoadFile
                dlg.InitialDirectory = wkdir
                dlg.Filter = "T120 (*.t120) |*.t120"
                If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim fl As String = dlg.FileName
                    loadCfgDaFileT120(fl)
                    stato = 7
                    nuovaTab()
                    btnIndietro.Enabled = True
                    btnAvanti.Enabled = False
                End If
            ElseIf device = eDevice.Device_K120 Then
                Dim dlg As New OpenFileDialog
                dlg.CheckFileExists = True
                dlg.Multiselect = False
                dlg.Title = My.Resources.SelLoadFile
                dlg.InitialDirectory = wkdir
                dlg.Filter = "K120RTD (*.k120rtd) |*.k120rtd"
                If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim fl As String = dlg.FileName
                    loadCfgDaFileK120(fl)
                    stato = 7
                    nuovaTab()
                    btnIndietro.Enabled = True
                    btnAvanti.Enabled = False
                End If
            Else
                Dim dlg As New OpenFileDialog
                dlg.CheckFileExists = True
                dlg.Multiselect = False
                dlg.Title = My.Resources.SelLoadFile
                dlg.InitialDirectory = wkdir
                dlg.Filter = "K121 (*.k121) |*.k121"
                If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim fl As String = dlg.FileName
                    loadCfgDaFileK121(fl)
                    stato = 7
                    nuovaTab()
                    btnIndietro.Enabled = True
                    btnAvanti.Enabled = False
                End If
            End If
        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.ErrLoadFile)
        End Try


    End Sub

    ''' <summary>
    ''' Reads the configuration from the connected device while pBar2 shows progress, and moves to
    ''' page 9 only when the read reports success.
    ''' </summary>
    Private Sub btnLoadS311A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadS311A.Click
        pBar2.Visible = True
        If device = eDevice.Device_T121 Then
            If rcvModbus(pBar2, True) Then
                stato = 9
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = True
            End If
        ElseIf device = eDevice.Device_T120 Then
            If rcvModbusT120(pBar2, True) Then
                stato = 9
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = True
            End If
        ElseIf device = eDevice.Device_K120 Then
            If rcvModbusK120(pBar2, True) Then
                stato = 9
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = True
            End If
        Else
            If rcvModbusK121(pBar2, True) Then
                stato = 9
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = True
            End If
        End If

        ' Hidden again whether the read succeeded or failed.
        pBar2.Visible = False
    End Sub

    ''' <summary>
    ''' Goes to the editing entry page 9 with the configuration already held by the form.
    ''' </summary>
    Private Sub btnChangeCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeCfg.Click
        stato = 9
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the current configuration to the device with pBar3 visible only during the transfer;
    ''' the page does not change.
    ''' </summary>
    Private Sub btnSendS311A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendS311A.Click
        If device = eDevice.Device_T121 Then
            pBar3.Visible = True
            sendModbus(pBar3, True)
            pBar3.Visible = False
        ElseIf device = eDevice.Device_T120 Then
            pBar3.Visible = True
            sendModbusT120(pBar3, True)
            pBar3.Visible = False
        ElseIf device = eDevice.Device_K120 Then
            pBar3.Visible = True
            sendModbusK120(pBar3, True)
            pBar3.Visible = False
        Else
            pBar3.Visible = True
            sendModbusK121(pBar3, True)
            pBar3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Goes to page 9 with Forward disabled.
    ''' </summary>
    Private Sub btnSendMultipleS311A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        stato = 9
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = False
    End Sub

    Private Sub btnSendM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

End Class
