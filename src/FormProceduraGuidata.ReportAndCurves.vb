' Partial code of the configuration form: it disposes the form's components, computes a CRC over
' 55 comma-separated hex pairs, and converts decimal separators between '.' and the current
' culture's separator. It also fills a clsReportT121 report from the T120, K120 or K121 controls,
' with buildReportTesta setting the shared header first. Further handlers open the custom
' linearization dialog for the selected sensor and copy a chosen image into the INI folder as the
' logo.
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Globalization
Imports System.Threading
Imports PMS.MatrixLibrary


Partial Public Class FormProceduraGuidata
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are only released on an explicit Dispose (disposing True); the base class is
        ' called in both cases so the window handle is always freed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Function toYscale(ByVal yv As Double, ByVal tt As Integer) As Integer
        Dim yvint As Integer
        ' CInt rounds to the nearest integer with ties going to the even one, so 2.5 gives 2 and
        ' 3.5 gives 4; values outside the Int32 range throw OverflowException.
        yvint = CInt(yv)
        Return (yvint)
    End Function


    Private Sub Str_to_Bytes(ByRef b() As Integer, ByVal pos As Integer, ByRef s As String)
        Dim hexvalue As Integer
        ' Skips the first character and reads the next four as hex, so "0ABCDH" yields ABCD =
        ' 43981; a string shorter than five characters throws.
        hexvalue = Int32.Parse(s.Substring(1, 4), System.Globalization.NumberStyles.HexNumber)
        b(pos) = hexvalue
    End Sub
    Private Function getCRC(ByRef linee() As String) As String
        Dim k, numpar As Integer
        Dim ctmp() As Integer
        Dim s As String
        ReDim ctmp(109)
        k = 1
        For k = 1 To 55 Step 1
            Dim splestr() As String
            splestr = linee(k).Split(","c)
            ' Fills the 110 slots from the top down, first field in the odd slot and second in the
            ' even one: k = 1 writes slots 109 and 108, and k = 55 writes slots 1 and 0.
            Str_to_Bytes(ctmp, 108 - (k - 1) * 2 + 1, splestr(0))
            Str_to_Bytes(ctmp, 108 - (k - 1) * 2 + 0, splestr(1))
        Next
        numpar = CRC_16(ctmp, 110, 1)
        ' Gives a leading "0", at least four uppercase hex digits and a trailing "H", e.g. 4660
        ' becomes "01234H", the same layout Str_to_Bytes parses.
        s = String.Format("0{0:X4}H", numpar)
        Return (s)
    End Function


    '*************************************************************
    '*
    '*  campi specifici per DLx e sensori speciali
    '*
    '*************************************************************
#Region "CampiSpecifici"
    'Utility che formatta separatore decimale
    'Dato un valore double ed un formato lo stampa correttamente
    Public Function fromStrFloat(ByVal v As Double, ByVal fmt As String) As String
        Dim s, ss As String
        ' With a comma-separator culture, 3.14 and "{0:F2}" give "3,14" here, and the Replace
        ' below turns it into "3.14"; the currency decimal separator is the one compared.
        s = String.Format(fmt, v)
        ss = Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
        If ss <> "." Then
            s = s.Replace(ss, ".")
        End If
        Return s
    End Function

    'Utility che formatta separatore decimale
    'Dato un valore in stringa con '.' lo converte nel separatore della 'currentculture'
    Public Function toStrFloat(ByVal s As String) As String
        Dim ss As String
        ss = Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
        If ss <> "." Then
            ' Inverse of fromStrFloat: "3.14" becomes "3,14" when the culture's currency decimal
            ' separator is a comma; every '.' in the string is replaced.
            s = s.Replace(".", ss)
        End If
        Return s
    End Function




    ''' <summary>
    ''' The title, date, version and module section of a report, as buildReportT121 fills them.
    ''' </summary>
    Private Sub buildReportTesta(ByRef ds As clsReportT121, ByVal titolo As String, ByVal tipoModulo As String)
        ' Major, minor and build are joined with no separator, so version 1.2.3 gives "V123" and
        ' 1.23.0 also gives "V1230".
        Dim strVers As String = String.Format("V{0}{1}{2}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)
        ds.dsVersione = My.Application.Info.ProductName & " " & strVers
        ds.dsTitolo = titolo
        ' In a .NET custom date format '/' is replaced by the current culture's date separator, so
        ' the date shown follows the user's locale.
        ds.dsData = My.Resources.rpData & DateTime.Now.ToString("HH:mm dd/MM/yyyy")
        ds.dsInfoSezione = My.Resources.rpInfoSezione
        ds.dsInfoTipoModuloTxt = My.Resources.rpInfoTipoModulo
        ds.dsInfoTipoModulo = tipoModulo
        ds.dsInfoFWSNTxt = My.Resources.rpInfoFWSN
        ' Firmware version and serial number are taken from the text boxes as they stand and
        ' joined with " - ".
        ds.dsInfoFWSN = txtVersione.Text & " - " & txtNumSerie.Text
        ds.dsInfoTagTxt = My.Resources.rpInfoTag
        ds.dsInfoTag = txtTAG.Text
        ds.dsInputSezione = My.Resources.rpInputSezione
        ds.dsInputSensoreTxt = My.Resources.rpInputSensore
        ds.dsInputNfiliTxt = My.Resources.rpNfili
        ds.dsInputOffsetTxt = My.Resources.rpOffset
        ds.dsInputInizioScalaTxt = My.Resources.rpInizioScala
        ds.dsInputFineScalaTxt = My.Resources.rpFineScala
        ds.dsInputCompensazioneTxt = My.Resources.rpCompensazione
        ds.dsInputTestSensoreApertoTxt = My.Resources.rpTestSensoreAperto
        ds.dsOutputSezione = My.Resources.rpOutputSezione
        ds.dsOutputModeTxt = My.Resources.rpOutputMode
        ds.dsOutputFuoriScalaTxt = My.Resources.rpOutputFuoriScala
        ds.dsOutputErroreTxt = My.Resources.rpOutputErrore
        ds.dsOutputFiltroTxt = My.Resources.rpOutputFiltro
    End Sub

    ''' <summary>
    ''' The T120 has no cold junction and no open sensor test: both are reported as "-".
    ''' </summary>
    Private Sub buildReportT120(ByRef ds As clsReportT121)
        buildReportTesta(ds, My.Resources.rpTitoloT120, My.Resources.rpInfoTipoModuloT120)
        ds.dsInputSensore = cmbSensoreT120.SelectedItem
        ds.dsInputNfili = cmbNfiliT120.SelectedItem
        ' Each value is followed by a space and the text of its unit label, e.g. "10" and "°C"
        ' give "10 °C".
        ds.dsInputOffset = txtOffsetT120.Text & " " & Label90.Text
        ds.dsInputInizioScala = txtInizioScalaT120.Text & " " & lblInizioScalaT120.Text
        ds.dsInputFineScala = txtFineScalaT120.Text & " " & lblFineScalaT120.Text
        ds.dsInputCompensazione = "-"
        ds.dsInputTestSensoreAperto = "-"
        ds.dsOutputMode = cmbOutModeT120.SelectedItem
        ds.dsOutputFuoriScala = cmbOutOverT120.SelectedItem
        ds.dsOutputErrore = cmbOutFaultT120.SelectedItem
        ds.dsOutputFiltro = cmbOutFilterT120.SelectedItem
    End Sub

    ''' <summary>
    ''' Same fields as buildReportT120, read from the K120 controls; cold junction and open sensor
    ''' test are likewise reported as "-".
    ''' </summary>
    Private Sub buildReportK120(ByRef ds As clsReportT121)
        buildReportTesta(ds, My.Resources.rpTitoloK120, My.Resources.rpInfoTipoModuloK120)
        ds.dsInputSensore = cmbSensoreK120.SelectedItem
        ds.dsInputNfili = cmbNfiliK120.SelectedItem
        ds.dsInputOffset = txtOffsetK120.Text & " " & Label128.Text
        ds.dsInputInizioScala = txtInizioScalaK120.Text & " " & lblInizioScalaK120.Text
        ds.dsInputFineScala = txtFineScalaK120.Text & " " & lblFineScalaK120.Text
        ds.dsInputCompensazione = "-"
        ds.dsInputTestSensoreAperto = "-"
        ds.dsOutputMode = cmbUscitaModoK120.SelectedItem
        ds.dsOutputFuoriScala = cmbUscitaOverK120.SelectedItem
        ds.dsOutputErrore = cmbUscitaFaultK120.SelectedItem
        ds.dsOutputFiltro = cmbUscitaFiltroK120.SelectedItem
    End Sub

    ''' <summary>
    ''' As buildReportT121, from the K121 pages: a field whose control is hidden for the chosen
    ''' sensor is reported as "-".
    ''' </summary>
    Private Sub buildReportK121(ByRef ds As clsReportT121)
        buildReportTesta(ds, My.Resources.rpTitoloK121, My.Resources.rpInfoTipoModuloK121)
        ds.dsInputSensore = Inpt_typeK121.SelectedItem
        ds.dsInputNfili = If(cmbNfiliK121.Visible, CStr(cmbNfiliK121.SelectedItem), "-")
        ds.dsInputOffset = If(txtOffsetK121.Visible, txtOffsetK121.Text & " " & lblOffsetUnitK121.Text, "-")
        ' Unlike offset, wires, CJC and open test, the scale values are reported whether or not
        ' their controls are visible.
        ds.dsInputInizioScala = txtInizioScalaK121.Text & " " & lblUnitInizioScalaK121.Text
        ds.dsInputFineScala = txtFondoScalaK121.Text & " " & lblUnitFondoScalaK121.Text
        ds.dsInputCompensazione = If(cmbCJCK121.Visible, CStr(cmbCJCK121.SelectedItem), "-")
        ds.dsInputTestSensoreAperto = If(cmbTestJ3openK121.Visible, CStr(cmbTestJ3openK121.SelectedItem), "-")
        ds.dsOutputMode = cmbOutInvK121.SelectedItem
        ds.dsOutputFuoriScala = cmbOutOverK121.SelectedItem
        ds.dsOutputErrore = cmbOutFaultK121.SelectedItem
        ds.dsOutputFiltro = cmbFilterK121.SelectedItem
    End Sub

    ''' <summary>
    ''' Both report buttons take the same path into showReport.
    ''' </summary>
    Private Sub btnReport1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReport1.Click
        showReport()
    End Sub

    Private Sub btnReport2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReport2.Click
        showReport()
    End Sub

#End Region
    '****

    Private Sub btnLinT121_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLinT121.Click
        Dim sensorType As Integer
        ' The combo index is mapped through sensorsValue to a numeric code, which selects the
        ' branch below and is passed on to the dialog and to saveCfgCustom.
        sensorType = sensorsValue(Inpt_type.SelectedIndex)

        'target Values per default
        Dim decX, decY As Integer
        ' The Y range is the same for every sensor type; only X limits, units and dec values
        ' change per branch.
        Dim Ymin As Single = -3276.8
        Dim Ymax As Single = 3276.7
        Dim XMin, Xmax As Single
        Dim UnitY, UnitX As String

        ' A sensor code not listed here leaves decX, decY, XMin and Xmax at 0 and both units as
        ' Nothing.
        If sensorType = 100 Then
            'Generico mV/V
            decX = 3
            decY = 3
            XMin = -150
            Xmax = 150
            UnitX = "mV"
            UnitY = "mV"
        ElseIf sensorType = 101 Then
            'Generico RTD
            decX = 2
            decY = 1
            XMin = 0
            Xmax = 400
            UnitX = "Ohm"
            UnitY = "°C"
        ElseIf sensorType = 102 Then
            'Generico RTD ext
            decX = 2
            decY = 1
            XMin = 0
            Xmax = 1800
            UnitX = "Ohm"
            UnitY = "°C"
        ElseIf sensorType = 103 Then
            'Generico Termocoppie
            decX = 3
            decY = 1
            XMin = -150
            Xmax = 150
            UnitX = "mV"
            UnitY = "°C"
        ElseIf sensorType = 104 Then
            'Generico Resistivo Lineare %
            decX = 2
            decY = 2
            XMin = 0
            Xmax = 100
            UnitX = "%"
            UnitY = "%"
        ElseIf sensorType = 105 Then
            'Generico Resistivo Lineare Ohm
            decX = 2
            decY = 2
            XMin = 0
            Xmax = 400
            UnitX = "Ohm"
            UnitY = "Ohm"
        ElseIf sensorType = 106 Then
            'Generico Resistivo Lineare Ohm ext
            decX = 2
            decY = 2
            XMin = 0
            Xmax = 1800
            UnitX = "Ohm"
            UnitY = "Ohm"
        ElseIf sensorType = 107 Then
            ' Codes 107 and 108 set both dec values to 0 and use the same unit on both axes, with
            ' symmetric X ranges of ±3000 and ±2400.
            decX = 0
            decY = 0
            XMin = -3000
            Xmax = 3000
            UnitX = "mV"
            UnitY = "mV"
        ElseIf sensorType = 108 Then
            decX = 0
            decY = 0
            XMin = -2400
            Xmax = 2400
            UnitX = "uA"
            UnitY = "uA"
        End If


        ' Arrays start empty rather than Nothing, so for every code other than 103 the CJC arrays
        ' reach frmSensorCustom as zero-length arrays.
        Dim V1() As Single = New Single() {}
        Dim Y1() As Single = New Single() {}
        Dim cjctmp() As Single = New Single() {}
        Dim cjcmVtmp() As Single = New Single() {}
        Dim ig() As Integer = New Integer() {}
        Dim il As Integer
        Dim ifile As String
        ' The point file name is read from the section named after the selected sensor and
        ' resolved relative to the INI file's directory; if the key is missing the default ""
        ' makes Path.Combine return that directory itself.
        ifile = clsINI.INI_LEGGI(inifile, Me.Inpt_type.SelectedItem, keyPunti, "")
        ifile = IO.Path.Combine(IO.Path.GetDirectoryName(inifile), ifile)
        loadPunti(ifile, V1, Y1, ig, il)
        Dim cjcEnable As Boolean = False
        ' Only code 103 loads CJC points, and compensation is enabled unless the first entry of
        ' cmbCJC is selected.
        If sensorType = 103 Then
            'legge punti cjc
            ifile = clsINI.INI_LEGGI(inifile, Me.Inpt_type.SelectedItem, keyPuntiCJC, "")
            ifile = IO.Path.Combine(IO.Path.GetDirectoryName(inifile), ifile)
            loadPuntiCJC(ifile, cjctmp, cjcmVtmp)
            'disabilita CJC se NO cjc is selected
            If Me.cmbCJC.SelectedIndex = 0 Then
                cjcEnable = False
            Else
                cjcEnable = True
            End If
        End If
        Dim f As frmSensorCustom
        f = New frmSensorCustom(Me, Inpt_type.SelectedItem, decX, decY, XMin, Xmax, Ymin, Ymax, UnitX, UnitY, V1, Y1, ig, il, cjcEnable, cjctmp, cjcmVtmp, sensorType)
        ' Configuration is saved and checkScalaStato10 run only when the dialog returns OK; on any
        ' other result the dialog's changes are dropped.
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            saveCfgCustom(f, Inpt_type.SelectedItem, sensorType)
            checkScalaStato10()
        End If

    End Sub

    Private Sub Button11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button11.Click
        'Popup file selection form e a
        'diciture preliminari
        Dim opf As New OpenFileDialog()
        opf.CheckFileExists = True
        opf.Multiselect = False
        opf.Title = My.Resources.SelLoadFileLogo
        opf.InitialDirectory = wkdir
        ' The filter accepts both .bmp and .jpg files, and CheckFileExists makes the dialog refuse
        ' a name that does not exist.
        opf.Filter = "BMP JPG |*.bmp;*.jpg"
        If opf.ShowDialog() = Windows.Forms.DialogResult.OK Then

            'Cancella logo vecchio e copia nuovo
            Dim fn As String
            fn = opf.FileName

            Try
                ' The target is always named logo.bmp and overwrites any old file. If the copy
                ' throws, the old logo stays in place and the error is shown.
                IO.File.Copy(fn, IO.Path.Combine(IO.Path.GetDirectoryName(inifile), "logo.bmp"), True)
            Catch ex As Exception
                visualizzaMsgErrore(ex.Message)
            End Try
        End If

    End Sub



End Class
