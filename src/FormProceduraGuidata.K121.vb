Imports EasyLP.ApplicationParameters
Imports System.IO
Imports System.IO.Ports

Partial Public Class FormProceduraGuidata
    Inherits System.Windows.Forms.Form

#Region "stato19 - K121"

#Region "routine impostazione ingresso K121"
    ''' <summary>
    ''' Fills the input-section controls from a sensor code, unit index, scale, offset, CJC index
    ''' and wire count. Any exception is caught at the end, so controls set before the failing step
    ''' keep their new state.
    ''' </summary>
    Private Sub setStato19(ByVal ts As Integer, ByVal unit As Integer, ByVal inizioScala As Double, ByVal fineScala As Double, ByVal offset As Single, ByVal giunto As Integer, ByVal nfili As Integer, ByVal ohmType12 As Boolean)

        Try

            ' Stored before the unit list is rebuilt. The unit-change handler compares against it
            ' and skips its scale conversion when the index matches.
            lastunitK121 = unit

            ' When True, the sensor combo is left as it is. Its own change handler passes True.
            If ohmType12 Then
            Else
                ' ts is a stored sensor code, not a combo index; getCmbIndexSensoreK121 turns it
                ' into the index. If the index actually changes, WinForms raises
                ' Inpt_typeK121_SelectedIndexChanged from inside this assignment, which runs
                ' setStato19 again with ohmType12 True and the controls' current values. When that
                ' returns, the steps below overwrite those controls with the values passed to this
                ' call.
                Inpt_typeK121.SelectedIndex = getCmbIndexSensoreK121(ts)
            End If

            ' Both combos are reset before any type branch runs. Types 1 and 2 later pick the wire
            ' count themselves, and only types 3 to 6 and the fallback set the CJC index from
            ' giunto, so after types 1 and 2 the CJC combo stays at 0.
            cmbCJCK121.SelectedIndex = 0
            cmbNfiliK121.SelectedIndex = 0

            ' The INI section is named by the text of the sensor entry just selected, so the
            ' selection above has to happen before this lookup. keyType decides which of the
            ' branches below builds the unit list and which controls are shown.
            Dim stype As String = INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keyType, "")
            ' An empty or non-numeric INI type throws here, and nothing after this is set up.
            Dim itype As Integer = CInt(stype)
            ' A missing keySensorOhm key reads as "0", which gives the °C/°F list rather than the
            ' single ohm entry.
            Dim iohm As Integer = CInt(INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keySensorOhm, "0"))

            ' Types 1 and 2 share one layout: a unit list that is either ohm alone or °C/°F, a
            ' three-entry wire-count combo, and an offset that can be typed, always in ohm.
            If ((itype = 1) Or (itype = 2)) Then

                cmbTempUnitK121.Items.Clear()

                ' An ohm-only sensor has a single unit entry, so the index is forced to 0 to stay
                ' in range.
                If iohm <> 0 Then
                    cmbTempUnitK121.Items.Add("ohm")
                    unit = 0
                Else
                    cmbTempUnitK121.Items.Add("°C")
                    cmbTempUnitK121.Items.Add("°F")
                    If unit = 1 Then
                    End If
                End If

                ' For the °C/°F list, unit must be 0 or 1, or this throws.
                cmbTempUnitK121.SelectedIndex = unit

                ' The list is rebuilt with exactly three entries, so the indexes 0 to 2 chosen
                ' below exist. Setting an index on it raises cmbNfiliK121_SelectedIndexChanged,
                ' which turns the offset box and button on or off.
                cmbNfiliK121.Items.Clear()
                cmbNfiliK121.Items.Add(My.Resources.nfili2)
                cmbNfiliK121.Items.Add(My.Resources.nfili3)
                cmbNfiliK121.Items.Add(My.Resources.nfili4)
                cmbNfiliK121.Visible = True

                ' The correction button and offset box start disabled. Either the nonzero-offset
                ' branch below or the wire-count handler turns them on, and both do so only for
                ' index 0.
                btnCorrezioneK121.Visible = True
                btnCorrezioneK121.Enabled = False
                txtOffsetK121.Enabled = False
                txtOffsetK121.Visible = True
                btnCorrezioneK121.Text = My.Resources.correzioneRTD


                ' Only wire index 0 allows an offset, matching the wire-count handler. A nonzero
                ' offset selects index 0 and unlocks the offset; a zero offset selects index 2.
                If nfili = 0 Then
                    ' For values read by loadCfgDaFileK121, a stored 0 can only come from combo
                    ' index 1, because the save routine swaps 0 and 1. A stored 1 came from index
                    ' 0 or 2, and the offset tells those two apart.
                    cmbNfiliK121.SelectedIndex = 1
                Else

                    If offset = 0 Then
                        cmbNfiliK121.SelectedIndex = 2
                    Else
                        cmbNfiliK121.SelectedIndex = 0
                        btnCorrezioneK121.Enabled = True
                        txtOffsetK121.Enabled = True
                    End If

                End If

                lblNfiliK121.Visible = True
                lblOffsetK121.Visible = True
                lblOffsetUnitK121.Visible = True
                ' For these two types the offset unit stays fixed at "ohm" whichever temperature
                ' unit is chosen. The unit-change handler likewise converts the offset only for
                ' type 3.
                lblOffsetUnitK121.Text = "ohm"
                txtOffsetK121.Visible = True
                txtOffsetK121.ReadOnly = False
                ' This runs after the wire count is selected because that combo's handler rewrites
                ' the offset text as "0.0" for indexes other than 0.
                txtOffsetK121.Text = String.Format("{0:0.00}", offset)

                ' The two scale unit labels copy the selected unit entry, so they read "ohm", "°C"
                ' or "°F" to match the list built above.
                lblUnitInizioScalaK121.Text = cmbTempUnitK121.SelectedItem
                lblUnitFondoScalaK121.Text = cmbTempUnitK121.SelectedItem
                If (cmbTempUnitK121.SelectedIndex = 0 Or cmbTempUnitK121.SelectedIndex = 2) Then
                    txtInizioScalaK121.Text = String.Format("{0:0.0}", inizioScala)
                    txtFondoScalaK121.Text = String.Format("{0:0.0}", fineScala)
                Else
                    txtInizioScalaK121.Text = String.Format("{0:0.0}", inizioScala)
                    txtFondoScalaK121.Text = String.Format("{0:0.0}", fineScala)
                End If

                ' Unlike types 3 to 6, giunto is not applied here. The CJC combo keeps index 0
                ' from the reset, and saveCfgFileK121 then writes 0 for keyCJC.
                lblGiuntoK121.Visible = False
                cmbCJCK121.Visible = False

            ElseIf itype = 3 Then

                cmbTempUnitK121.Items.Clear()
                cmbTempUnitK121.Items.Add("°C")
                cmbTempUnitK121.Items.Add("°F")
                ' There is no ohm case here, so unit is used as given. A value other than 0 or 1
                ' throws, and the catch then leaves the rest of this branch, including the CJC
                ' combo, unset.
                cmbTempUnitK121.SelectedIndex = unit

                cmbNfiliK121.Visible = False
                lblNfiliK121.Visible = False
                lblOffsetK121.Visible = True
                lblOffsetUnitK121.Visible = True
                ' The thermocouple offset is shown in the temperature unit, and the unit-change
                ' handler converts it with toDC or toDF when °C and °F are switched.
                lblOffsetUnitK121.Text = cmbTempUnitK121.SelectedItem
                btnCorrezioneK121.Visible = True
                txtOffsetK121.Visible = True
                btnCorrezioneK121.Text = My.Resources.correzioneTC

                txtOffsetK121.Visible = True
                ' The thermocouple offset can't be typed; it changes only through the correction
                ' dialog.
                txtOffsetK121.ReadOnly = True
                If (cmbTempUnitK121.SelectedIndex = 0) Then
                    txtOffsetK121.Text = String.Format("{0:0.0}", offset)
                Else
                    txtOffsetK121.Text = String.Format("{0:0.0}", offset)
                End If

                lblUnitInizioScalaK121.Text = cmbTempUnitK121.SelectedItem
                lblUnitFondoScalaK121.Text = cmbTempUnitK121.SelectedItem
                If (cmbTempUnitK121.SelectedIndex = 0) Then
                    txtInizioScalaK121.Text = String.Format("{0:0.0}", inizioScala)
                    txtFondoScalaK121.Text = String.Format("{0:0.0}", fineScala)
                Else
                    txtInizioScalaK121.Text = String.Format("{0:0.0}", inizioScala)
                    txtFondoScalaK121.Text = String.Format("{0:0.0}", fineScala)
                End If

                lblGiuntoK121.Visible = True
                cmbCJCK121.Visible = True
                ' The CJC combo is shown and set only for this type. An index outside its list
                ' throws into the catch, so btnLinK121's visibility and checkScalaK121 are
                ' skipped.
                cmbCJCK121.SelectedIndex = giunto

            ElseIf itype = 4 Then
                ' Types 4, 5 and 6 and the fallback each get a single unit entry, so index 0 is
                ' always valid. They hide the wire count, the offset and the correction button.
                cmbTempUnitK121.Items.Clear()
                cmbTempUnitK121.Items.Add("mV")
                cmbTempUnitK121.SelectedIndex = 0
                cmbNfiliK121.Visible = False
                lblNfiliK121.Visible = False
                lblOffsetK121.Visible = False
                lblOffsetUnitK121.Visible = False
                btnCorrezioneK121.Visible = False
                txtOffsetK121.Visible = False

                lblUnitInizioScalaK121.Text = cmbTempUnitK121.SelectedItem
                lblUnitFondoScalaK121.Text = cmbTempUnitK121.SelectedItem
                ' Types 4 to 6 and the fallback show two decimals. Types 1 to 3 show one, which
                ' matches the formats btnOutScaleK121_Click writes back.
                txtInizioScalaK121.Text = String.Format("{0:0.00}", inizioScala)
                txtFondoScalaK121.Text = String.Format("{0:0.00}", fineScala)

                lblGiuntoK121.Visible = False
                cmbCJCK121.Visible = False
                ' The CJC combo is hidden but still set, so the CJC index survives a switch back
                ' to type 3.
                cmbCJCK121.SelectedIndex = giunto

            ElseIf itype = 5 Then
                cmbTempUnitK121.Items.Clear()
                cmbTempUnitK121.Items.Add("%")
                cmbTempUnitK121.SelectedIndex = 0
                cmbNfiliK121.Visible = False
                lblNfiliK121.Visible = False
                lblOffsetK121.Visible = False
                lblOffsetUnitK121.Visible = False
                btnCorrezioneK121.Visible = False
                txtOffsetK121.Visible = False

                lblUnitInizioScalaK121.Text = cmbTempUnitK121.SelectedItem
                lblUnitFondoScalaK121.Text = cmbTempUnitK121.SelectedItem
                txtInizioScalaK121.Text = String.Format("{0:0.00}", inizioScala)
                txtFondoScalaK121.Text = String.Format("{0:0.00}", fineScala)

                lblGiuntoK121.Visible = False
                cmbCJCK121.Visible = False
                cmbCJCK121.SelectedIndex = giunto

            ElseIf itype = 6 Then
                cmbTempUnitK121.Items.Clear()
                cmbTempUnitK121.Items.Add("uA")
                cmbTempUnitK121.SelectedIndex = 0
                cmbNfiliK121.Visible = False
                lblNfiliK121.Visible = False
                lblOffsetK121.Visible = False
                lblOffsetUnitK121.Visible = False
                btnCorrezioneK121.Visible = False
                txtOffsetK121.Visible = False

                lblUnitInizioScalaK121.Text = cmbTempUnitK121.SelectedItem
                lblUnitFondoScalaK121.Text = cmbTempUnitK121.SelectedItem
                ' Shown at ten times the passed value, e.g. 2.4 displays as "24.00".
                txtInizioScalaK121.Text = String.Format("{0:0.00}", inizioScala * 10)
                txtFondoScalaK121.Text = String.Format("{0:0.00}", fineScala * 10)

                lblGiuntoK121.Visible = False
                cmbCJCK121.Visible = False
                cmbCJCK121.SelectedIndex = giunto

            Else
                cmbTempUnitK121.Items.Clear()
                cmbTempUnitK121.Items.Add("mV")
                cmbTempUnitK121.SelectedIndex = 0
                cmbNfiliK121.Visible = False
                lblNfiliK121.Visible = False
                lblOffsetK121.Visible = False
                lblOffsetUnitK121.Visible = False
                btnCorrezioneK121.Visible = False
                txtOffsetK121.Visible = False

                lblUnitInizioScalaK121.Text = cmbTempUnitK121.SelectedItem
                lblUnitFondoScalaK121.Text = cmbTempUnitK121.SelectedItem
                ' Any type not matched above, 7 included, uses the mV layout but also shows the
                ' scale at ten times the passed value, as type 6 does.
                txtInizioScalaK121.Text = String.Format("{0:0.00}", inizioScala * 10)
                txtFondoScalaK121.Text = String.Format("{0:0.00}", fineScala * 10)

                lblGiuntoK121.Visible = False
                cmbCJCK121.Visible = False
                cmbCJCK121.SelectedIndex = giunto

            End If

            ' Only codes 100 and above get the linearisation button; btnLinK121_Click handles 100
            ' to 108.
            If ts >= 100 Then
                btnLinK121.Visible = True
            Else
                btnLinK121.Visible = False
            End If

            ' This runs last, so it sees the final scale texts and unit labels. If any earlier
            ' step throws, the catch skips it.
            checkScalaK121()

        Catch ex As Exception

        End Try
    End Sub
#End Region


#Region "impostazione uscita K121"
    ''' <summary>
    ''' Types 6 and 7 force the J3-open test to index 0 and lock it; other types restore j3open.
    ''' </summary>
    Private Sub setStato20(ByVal ts As Integer, ByVal j3open As Integer, _
                           ByVal outmode As Integer, ByVal outscale As Integer, _
                           ByVal fault As Integer, ByVal filter As Integer)

        Try
            ' The output combos are set before the INI type lookup, so they keep these values even
            ' when a missing or non-numeric type throws below.
            cmbOutInvK121.SelectedIndex = outmode
            cmbOutOverK121.SelectedIndex = outscale
            cmbOutFaultK121.SelectedIndex = fault
            cmbFilterK121.SelectedIndex = filter

            ' The type comes from the sensor already selected in Inpt_typeK121, not from the ts
            ' argument. That is why callers run setStato19 first.
            Dim stype As String = INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keyType, "")
            Dim itype As Integer = CInt(stype)

            If (itype = 6 Or itype = 7) Then
                cmbTestJ3openK121.SelectedIndex = 0
                cmbTestJ3openK121.Enabled = False
            Else
                cmbTestJ3openK121.SelectedIndex = j3open
                cmbTestJ3openK121.Enabled = True
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region


    Private Sub Inpt_typeK121_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) _
    Handles Inpt_typeK121.SelectedIndexChanged

        ' The three text boxes are converted to numbers at this call, outside any Try. Non-numeric
        ' text throws here.
        setStato19(sensorsValueK121(Inpt_typeK121.SelectedIndex), cmbTempUnitK121.SelectedIndex, txtInizioScalaK121.Text, txtFondoScalaK121.Text, txtOffsetK121.Text, cmbCJCK121.SelectedIndex, cmbNfiliK121.SelectedIndex, True)
        ' The current output selections are passed back unchanged, so with the new sensor type
        ' only the J3-open lock and its index can change.
        setStato20(Inpt_typeK121.SelectedIndex, cmbTestJ3openK121.SelectedIndex, cmbOutInvK121.SelectedIndex, cmbOutOverK121.SelectedIndex, cmbOutFaultK121.SelectedIndex, cmbFilterK121.SelectedIndex)
        ' This is called after both sections reflect the new sensor.
        toEndScalaK121()

    End Sub

    ''' <summary>
    ''' This handler runs on user changes and also whenever setStato19 selects a wire count. That is
    ''' why setStato19 writes the offset text only after choosing the count.
    ''' </summary>
    Private Sub cmbNfiliK121_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) _
    Handles cmbNfiliK121.SelectedIndexChanged

        ' Only wire index 0 keeps an editable offset; any other count zeroes it.
        If (cmbNfiliK121.SelectedIndex = 0) Then
            btnCorrezioneK121.Enabled = True
            txtOffsetK121.Enabled = True
        Else
            btnCorrezioneK121.Enabled = False
            txtOffsetK121.Enabled = False
            ' Writing "0.0" raises txtOffsetK121_TextChanged, and since the text parses it is left
            ' as is.
            txtOffsetK121.Text = String.Format("{0:0.0}", 0)
        End If

    End Sub


    Private Sub cmbTempUnitK121_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles cmbTempUnitK121.SelectedIndexChanged

        ' Without this guard, reselecting the same index would convert the scale a second time.
        If cmbTempUnitK121.SelectedIndex = lastunitK121 Then
            Exit Sub
        End If

        ' The new index is recorded before converting, so the next change compares against this
        ' unit and the same scale is not converted twice.
        lastunitK121 = cmbTempUnitK121.SelectedIndex

        ' The type is needed only to decide whether the offset is converted as well.
        Dim stype As String = INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keyType, "")
        Dim itype As Integer = CInt(stype)

        ' "ohm" goes through toC like °C. The offset is converted with toDC/toDF, and only for
        ' type 3.
        If ((cmbTempUnitK121.SelectedItem = "°C") Or (cmbTempUnitK121.SelectedItem = "ohm")) Then
            ' Each conversion reads the current box text, so that text must still be in the unit
            ' selected before this change.
            txtInizioScalaK121.Text = String.Format("{0:0.0}", toC(txtInizioScalaK121.Text))
            txtFondoScalaK121.Text = String.Format("{0:0.0}", toC(txtFondoScalaK121.Text))
            lblUnitInizioScalaK121.Text = cmbTempUnitK121.SelectedItem
            lblUnitFondoScalaK121.Text = cmbTempUnitK121.SelectedItem
            ' For types 1 and 2 the offset stays in ohm, so only the thermocouple offset and its
            ' unit label follow the temperature unit.
            If itype = 3 Then
                txtOffsetK121.Text = String.Format("{0:0.0}", toDC(txtOffsetK121.Text))
                lblOffsetUnitK121.Text = cmbTempUnitK121.SelectedItem
            Else
            End If

        ElseIf (cmbTempUnitK121.SelectedItem = "°F") Then
            ' Only the °C/°F list has this entry. An ohm-only list never reaches this branch, and
            ' a Nothing selection after a list is cleared matches neither branch.
            txtInizioScalaK121.Text = String.Format("{0:0.0}", toF(txtInizioScalaK121.Text))
            txtFondoScalaK121.Text = String.Format("{0:0.0}", toF(txtFondoScalaK121.Text))
            lblUnitInizioScalaK121.Text = cmbTempUnitK121.SelectedItem
            lblUnitFondoScalaK121.Text = cmbTempUnitK121.SelectedItem
            If itype = 3 Then
                txtOffsetK121.Text = String.Format("{0:0.0}", toDF(txtOffsetK121.Text))
                lblOffsetUnitK121.Text = cmbTempUnitK121.SelectedItem
            Else
            End If
        Else
        End If

    End Sub

    ''' <summary>
    ''' Any text that doesn't parse, including an empty box or a lone "-", becomes "0". That value
    ''' parses, so the handler doesn't loop.
    ''' </summary>
    Private Sub txtOffsetK121_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOffsetK121.TextChanged

        Try
            Dim value As Single
            value = CSng(txtOffsetK121.Text)
        Catch ex As Exception
            txtOffsetK121.Text = String.Format("{0}", 0.0)
        End Try

    End Sub

    Private Sub btnCorrezioneK121_Click(sender As System.Object, e As System.EventArgs) _
    Handles btnCorrezioneK121.Click

        ' This runs outside any Try, so a missing or non-numeric INI type throws out of the click
        ' handler.
        Dim stype As String = INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keyType, "")
        Dim itype As Integer = CInt(stype)

        Dim f As frmOffset

        ' Types 1 and 2 open the dialog in mode 1 with the offset label's unit. Every other type
        ' uses mode 2 with the temperature unit.
        If itype = 1 Then
            f = New frmOffset(1, cmbModbusCom.SelectedItem, CSng(txtOffsetK121.Text), lblOffsetUnitK121.Text, 50, 0, offline)
        ElseIf itype = 2 Then
            f = New frmOffset(1, cmbModbusCom.SelectedItem, CSng(txtOffsetK121.Text), lblOffsetUnitK121.Text, 50, 0, offline)
        Else
            ' Types 1 and 2 pass the constants 50 and 0. Every other type passes 85 and -40, along
            ' with the current offset text parsed by CSng and the offline flag.
            f = New frmOffset(2, cmbModbusCom.SelectedItem, CSng(txtOffsetK121.Text), cmbTempUnitK121.SelectedItem, 85, -40, offline)
        End If

        ' Only OK changes the offset text. A cancelled dialog leaves the box untouched.
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Decimals match setStato19: two for types 1 and 2, one otherwise.
            If itype = 1 Or itype = 2 Then
                txtOffsetK121.Text = String.Format("{0:0.00}", f.numOffset.Value)
            Else
                txtOffsetK121.Text = String.Format("{0:0.0}", f.numOffset.Value)
            End If

        End If

    End Sub

    Private Sub btnOutScaleK121_Click(sender As System.Object, e As System.EventArgs) Handles btnOutScaleK121.Click

        Dim stype As String = INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keyType, "")
        Dim itype As Integer = CInt(stype)

        ' These INI values are what saveCfgCustom stores from the custom-curve editor's Y scale,
        ' converted here by toStrFloat.
        Dim smins As Double = toStrFloat(INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keyScaleMin, ""))
        Dim smaxs As Double = toStrFloat(INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keyScaleMax, ""))

        ' INI defaults are converted with toF only when index 1 (°F) is selected for types 1 to 3.
        If (itype = 1 Or itype = 2 Or itype = 3) Then
            If cmbTempUnitK121.SelectedIndex = 1 Then
                smins = toF(smins)
                smaxs = toF(smaxs)
            End If
        End If
        ' The dialog starts from the current box texts, and on OK its x4 and x20 results become
        ' the new start and end of the scale.
        Dim f As frmScala = New frmScala(cmbTempUnitK121.SelectedItem, txtInizioScalaK121.Text, txtFondoScalaK121.Text, 1, smins, smaxs)
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If (itype = 1 Or itype = 2 Or itype = 3) Then
                txtInizioScalaK121.Text = String.Format("{0:0.0}", f.x4)
                txtFondoScalaK121.Text = String.Format("{0:0.0}", f.x20)
            Else
                txtInizioScalaK121.Text = String.Format("{0:0.00}", f.x4)
                txtFondoScalaK121.Text = String.Format("{0:0.00}", f.x20)
            End If
        End If

    End Sub
#End Region


#Region "Uscita da aut K121"

    ''' <summary>
    ''' Flips bit 9 (&amp;H200) of holding register 27 and keeps every other bit. For example, 0241h
    ''' becomes 0041h, and 0041h becomes 0241h.
    ''' </summary>
    Private Sub btnAutManK121_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnAutManK121.Click

        Try
            ' The timer is stopped for the exchange and restarted on every exit path.
            Timer5.Stop()

            ' settaggio porta seriale
            If (mCom.Serial_isOpen()) Then mCom.Serial_Close()
            ' The link runs at 9600 baud, 8N1, with no handshake and a 300 ms timeout, to slave
            ' address 1 with 3 retries.
            mCom.Serial_Open(cmbModbusCom.SelectedItem, 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)

            ' settaggio dispositivo modbus
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300

            ' read register
            Dim reg27() As Integer = {}
            ' The register is read before it is written, so every bit other than bit 9 is written
            ' back as it was read.
            reg27 = mRtu.Read_Holding_Registers(27, 1)
            ' An empty read means no reply, so nothing is written.
            If (reg27.Length = 0) Then
                endBtnAutMan() : Timer5.Start() : Exit Sub
            End If

            Dim val As Integer
            If ((reg27(0) And &H200) <> 0) Then
                val = reg27(0) And &HFDFF
            Else
                val = reg27(0) Or &H200
            End If

            ' write register
            Dim reg() As Byte = {}
            reg = mRtu.Write_Single_Register(27, val)

            ' close port
            mCom.Serial_Close()

            ' If this conversion throws, the register has already been written; the catch still
            ' runs endBtnAutMan.
            outpVal = CDbl(txtOutPerc.Text)

            Timer5.Start()

        Catch ex As Exception
            endBtnAutMan()
            Timer5.Start()
        End Try

    End Sub

#End Region

#Region "TEST K121"

    ''' <summary>
    ''' rcvTest for the K121 test page.
    ''' </summary>
    Private Function rcvTestK121() As Boolean
        'OPEN Sariale
        Try
            ' The port is closed and reopened on every poll with the same 9600 8N1 settings, slave
            ' address 1 and 3 retries that the send routines use.
            If mCom.Serial_isOpen = True Then mCom.Serial_Close()
            mCom.Serial_Open(CStr(cmbModbusCom.SelectedItem), 9600, Parity.None, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = 1
            mRtu.Timeout = 300
            Dim buff() As Integer = New Integer() {}
            ' Register 273 packs two bytes. The low byte is the sensor code and the high byte is
            ' the type that picks the branches below; for example, 0367h gives code 103 and type
            ' 3.
            buff = mRtu.Read_Holding_Registers(273, 1)
            pBarTestK121.Value = 10
            ' Each read that comes back empty ends this poll through endRcvTest and returns False,
            ' so later registers are not read and the labels keep their last values.
            If buff.Length = 0 Then
                endRcvTest()
                Return False
            End If
            Dim bTemp() As Integer = New Integer() {}
            ' Register 47 is used only by the type 3 branch, which shows toInt of it divided by
            ' 256 as the CJC value.
            bTemp = mRtu.Read_Holding_Registers(47, 1)
            pBarTestK121.Value = 30
            If bTemp.Length = 0 Then
                endRcvTest()
                Return False
            End If
            Dim analog_buff() As Integer = New Integer() {}
            ' This reads six registers from 22. Indexes 0 and 1 hold the measured float read by
            ' getFloat, 2 the output in thousandths of a mA, 4 the alarm flags and 5 the
            ' manual-mode bit.
            analog_buff = mRtu.Read_Holding_Registers(22, 6)
            pBarTestK121.Value = 50
            If analog_buff.Length = 0 Then
                endRcvTest()
                Return False
            End If
            Dim reg_buff() As Integer = New Integer() {}
            ' This is the block sendModbus writes at 256. Indexes 0 and 1 are the scale, 2 carries
            ' bits 8, 9 and 10, 3 the filter index, and 4 and 5 a float.
            reg_buff = mRtu.Read_Holding_Registers(256, 6)
            pBarTestK121.Value = 60
            If reg_buff.Length = 0 Then
                endRcvTest()
                Return False
            End If

            ' The code is mapped back to a combo entry the same way setStato19 does it. An index
            ' out of range throws into the catch.
            lblTestSensoreK121.Text = Label7.Text + " : " + Inpt_typeK121.Items(getCmbIndexSensoreK121(buff(0) Mod 256))
            ' The masked value divided by &H400 is always 0 or 1. For example, 0500h And &H400
            ' gives 0400h, which divided by 0400h is 1, the second output-mode entry.
            lblTestUscitaK121.Text = Label16.Text + " : " + cmbOutInvK121.Items((reg_buff(2) And &H400) \ &H400)
            lblTestFiltroK121.Text = Label20.Text + " : " + cmbFilterK121.Items(reg_buff(3))

            lblTestNfiliK121.Visible = False

            Dim tempTS As Integer = buff(0) Mod 256
            buff(0) = buff(0) \ 256

            ' oldts holds the last code seen, so the test unit list is rebuilt only when the
            ' module reports a new sensor. The user's °C/°F choice therefore survives from one
            ' poll to the next.
            If oldts <> tempTS Then
                'Test Temperatura o Resistnza
                rtdohm = CInt(clsINI.INI_LEGGI(inifile, CStr(Inpt_typeK121.Items(getCmbIndexSensoreK121(tempTS))), keySensorOhm, "0"))
                oldts = tempTS

                If buff(0) = 1 Or buff(0) = 2 Then

                    cmbTestTempUnitK121.Items.Clear()
                    If rtdohm = 0 Then
                        cmbTestTempUnitK121.Items.Add("°C")
                        cmbTestTempUnitK121.Items.Add("°F")
                        cmbTestTempUnitK121.SelectedIndex = 0
                    Else
                        cmbTestTempUnitK121.Items.Add("ohm")
                        cmbTestTempUnitK121.SelectedIndex = 0
                    End If
                ElseIf buff(0) = 3 Then

                    cmbTestTempUnitK121.Items.Clear()
                    cmbTestTempUnitK121.Items.Add("°C")
                    cmbTestTempUnitK121.Items.Add("°F")
                    cmbTestTempUnitK121.SelectedIndex = 0
                End If
            End If

            If buff(0) = 1 Or buff(0) = 2 Then
                ' Ohm-only sensors and index 0 show the values as read. Otherwise the measured
                ' value and both scale ends go through toF.
                If cmbTestTempUnitK121.SelectedIndex = 0 Or rtdohm <> 0 Then
                    txtValMisK121.Text = String.Format("{0:0.0}", getFloat(analog_buff, 0)) ' scala inifure misura
                    ' The scale registers hold tenths, so a value that toInt returns as 1500 shows
                    ' as "150.0".
                    lblTestInizioScalaK121.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(0)) / 10) + cmbTestTempUnitK121.SelectedItem
                    lblTestFondoScalaK121.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(1)) / 10) + cmbTestTempUnitK121.SelectedItem
                Else
                    txtValMisK121.Text = String.Format("{0:0.0}", toF(getFloat(analog_buff, 0))) ' scala inifure misura
                    lblTestInizioScalaK121.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toF(toInt(reg_buff(0)) / 10)) + cmbTestTempUnitK121.SelectedItem
                    lblTestFondoScalaK121.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toF(toInt(reg_buff(1)) / 10)) + cmbTestTempUnitK121.SelectedItem
                End If

                lblValMisK121.Text = cmbTestTempUnitK121.SelectedItem


                txtCJCK121.Visible = False
                lblCJCtestK121.Visible = False
                lblCJCUnitK121.Visible = False
                cmbTestTempUnitK121.Visible = True

                lblTestNfiliK121.Visible = True
                ' For these types the float at reg_buff(4) only picks the wire-count text. With
                ' bit 8 set, zero shows nfili4 and nonzero nfili2; with the bit clear, nfili3 is
                ' shown.
                Dim cjcvalue As Single = getFloat(reg_buff, 4)
                If (reg_buff(2) And &H100) <> 0 Then
                    If cjcvalue = 0.0 Then
                        lblTestNfiliK121.Text = lblNfiliK121.Text + " : " + My.Resources.nfili4
                    Else
                        lblTestNfiliK121.Text = lblNfiliK121.Text + " : " + My.Resources.nfili2
                    End If
                Else
                    lblTestNfiliK121.Text = lblNfiliK121.Text + " : " + My.Resources.nfili3
                End If

            ElseIf buff(0) = 3 Then

                If cmbTestTempUnitK121.SelectedIndex = 0 Then
                    txtValMisK121.Text = String.Format("{0:0.0}", getFloat(analog_buff, 0)) ' scala 
                    lblTestInizioScalaK121.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(0)) / 10) + cmbTestTempUnitK121.SelectedItem
                    lblTestFondoScalaK121.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(1)) / 10) + cmbTestTempUnitK121.SelectedItem
                Else
                    txtValMisK121.Text = String.Format("{0:0.0}", toF(getFloat(analog_buff, 0))) ' scala 
                    lblTestInizioScalaK121.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toF(toInt(reg_buff(0)) / 10)) + cmbTestTempUnitK121.SelectedItem
                    lblTestFondoScalaK121.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toF(toInt(reg_buff(1)) / 10)) + cmbTestTempUnitK121.SelectedItem
                End If
                lblValMisK121.Text = cmbTestTempUnitK121.SelectedItem

                txtCJCK121.Visible = True
                lblCJCtestK121.Visible = True
                lblCJCUnitK121.Visible = True
                cmbTestTempUnitK121.Visible = True
                If cmbTestTempUnitK121.SelectedIndex = 0 Then
                    txtCJCK121.Text = String.Format("{0:0.0}", toInt(bTemp(0)) / 256)
                Else
                    txtCJCK121.Text = String.Format("{0:0.0}", toF(toInt(bTemp(0)) / 256))
                End If
                lblCJCUnitK121.Text = cmbTestTempUnitK121.SelectedItem
                lblTestNfiliK121.Visible = True
                ' For a thermocouple, the same label shows the CJC state from bit 9 of reg_buff(2)
                ' instead of a wire count.
                If (reg_buff(2) And &H200) <> 0 Then
                    lblTestNfiliK121.Text = My.Resources.cjcAttivo
                Else
                    lblTestNfiliK121.Text = My.Resources.cjcNonAttivo
                End If
            ElseIf buff(0) = 4 Then

                txtValMisK121.Text = String.Format("{0:0.0}", getFloat(analog_buff, 0)) ' scala 
                lblValMisK121.Text = "mV"
                lblTestInizioScalaK121.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(0)) / 10) + lblValMisK121.Text
                lblTestFondoScalaK121.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(1)) / 10) + lblValMisK121.Text
                txtCJCK121.Visible = False
                lblCJCtestK121.Visible = False
                lblCJCUnitK121.Visible = False
                cmbTestTempUnitK121.Visible = False

            ElseIf buff(0) = 5 Then

                txtValMisK121.Text = String.Format("{0:0.0}", getFloat(analog_buff, 0)) ' scala 
                lblValMisK121.Text = "%"
                lblTestInizioScalaK121.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(0)) / 10) + lblValMisK121.Text
                lblTestFondoScalaK121.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(1)) / 10) + lblValMisK121.Text
                txtCJCK121.Visible = False
                lblCJCtestK121.Visible = False
                lblCJCUnitK121.Visible = False
                cmbTestTempUnitK121.Visible = False

            ElseIf buff(0) = 6 Then

                txtValMisK121.Text = String.Format("{0:0.0}", getFloat(analog_buff, 0)) ' scala 
                lblValMisK121.Text = "uA"
                ' Unlike types 4 and 5, type 6 and the fallback show the scale registers without
                ' dividing by ten.
                lblTestInizioScalaK121.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(0))) + lblValMisK121.Text
                lblTestFondoScalaK121.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(1))) + lblValMisK121.Text
                txtCJCK121.Visible = False
                lblCJCtestK121.Visible = False
                lblCJCUnitK121.Visible = False
                cmbTestTempUnitK121.Visible = False


            Else

                txtValMisK121.Text = String.Format("{0:0.0}", getFloat(analog_buff, 0)) ' scala 
                lblValMisK121.Text = "mV"
                lblTestInizioScalaK121.Text = Label11.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(0))) + lblValMisK121.Text
                lblTestFondoScalaK121.Text = Label12.Text + " : " + String.Format("{0:0.0} ", toInt(reg_buff(1))) + lblValMisK121.Text
                txtCJCK121.Visible = False
                lblCJCtestK121.Visible = False
                lblCJCUnitK121.Visible = False
                cmbTestTempUnitK121.Visible = False

            End If


            If (analog_buff(5) And &H200) <> 0 Then 'USCITA IN MANUALE
                txtOutPercK121.ReadOnly = False
                lblTestAutManK121.Text = My.Resources.outputMAN
                Dim outPerc, outMa As Double
                Dim buffO2() As Byte
                Try
                    outPerc = Double.Parse(txtOutPercK121.Text)
                Catch ex As Exception
                    outPerc = 0
                End Try
                'controlo sta nel resto da -5 a 105 max min
                If outPerc < -5 Then
                    outPerc = -5
                    txtOutPercK121.Text = String.Format("{0:0.0}", outPerc)
                End If
                If outPerc > 105 Then
                    outPerc = 105
                    txtOutPercK121.Text = String.Format("{0:0.0}", outPerc)
                End If
                ' This is a 4 to 20 mA mapping over 0 to 100 percent. For example, 50 gives
                ' 50/100*16+4 = 12 mA, so 12000 is written to register 24. The clamped ends of -5
                ' and 105 give 3.2 and 20.8 mA.
                outMa = (outPerc / 100 * 16) + 4
                txtOutmAK121.Text = String.Format("{0:0.00}", outMa)

                ' The write is repeated on every poll while the module reports manual mode, so a
                ' new percent value reaches register 24 at the next tick.
                buffO2 = mRtu.Write_Single_Register(24, CInt(outMa * 1000))
                txtOutPercK121.BackColor = Color.Violet
                Panel24.BackColor = Color.Violet

            Else
                txtOutPercK121.ReadOnly = True
                Dim outMa As Double
                ' This is the reverse mapping. For example, a register read as 20000 gives 20.00
                ' mA and (20-4)/16*100 = 100.0 percent.
                outMa = toInt(analog_buff(2)) / 1000
                txtOutmAK121.Text = String.Format("{0:0.00}", outMa)
                lblTestAutManK121.Text = My.Resources.outputAUT
                Dim tmpPerc As Double = ((outMa - 4) / 16) * 100
                If tmpPerc < -5 Then tmpPerc = -5
                If tmpPerc > 105 Then tmpPerc = 105
                txtOutPercK121.Text = String.Format("{0:0.0}", tmpPerc)
                txtOutPercK121.BackColor = Color.LightSkyBlue
                Panel24.BackColor = Color.LightSkyBlue
            End If
            pBarTestK121.Value = 100

            ' The port is closed before the flag panels are painted, since they use only values
            ' already read.
            mCom.Serial_Close()

            If (analog_buff(4) And &H8000) <> 0 Then : pnlFlag15K121.BackColor = Color.Red : Else : pnlFlag15K121.BackColor = Color.DarkGray : End If
            If (analog_buff(4) And &H4000) <> 0 Then : pnlFlag14K121.BackColor = Color.Red : Else : pnlFlag14K121.BackColor = Color.DarkGray : End If
            If (analog_buff(4) And &H1000) <> 0 Then : pnlFlag12K121.BackColor = Color.Red : Else : pnlFlag12K121.BackColor = Color.DarkGray : End If
            If (analog_buff(4) And &H800) <> 0 Then : pnlFlag11K121.BackColor = Color.Red : Else : pnlFlag11K121.BackColor = Color.DarkGray : End If
            If (analog_buff(4) And &H400) <> 0 Then : pnlFlag10K121.BackColor = Color.Red : Else : pnlFlag10K121.BackColor = Color.DarkGray : End If
            If (analog_buff(4) And &H200) <> 0 Then : pnlFlag9K121.BackColor = Color.Red : Else : pnlFlag9K121.BackColor = Color.DarkGray : End If
            If (analog_buff(4) And &H100) <> 0 Then : pnlFlag8K121.BackColor = Color.Red : Else : pnlFlag8K121.BackColor = Color.DarkGray : End If
            ' Mask &H73 covers bits 0, 1, 4, 5 and 6, and any one of them turns this panel red.
            If (analog_buff(4) And &H73) <> 0 Then : pnlFlagInternoK121.BackColor = Color.Red : Else : pnlFlagInternoK121.BackColor = Color.DarkGray : End If
            If (analog_buff(4) And &H8) <> 0 Then : pnlFlag3K121.BackColor = Color.Red : Else : pnlFlag3K121.BackColor = Color.DarkGray : End If

            Return True

        Catch ex As Exception
            ' Any exception, such as an index out of range from a register value, ends the poll
            ' the same way as an empty read.
            endRcvTest()
            Return False
        End Try

    End Function

#End Region

#Region "Timer per update dati"

    ''' <summary>
    ''' Stopping the timer keeps ticks from overlapping while rcvTestK121 runs.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick

        Timer5.Stop()
        ' Both results restart the timer, so polling goes on after a failed read.
        If rcvTestK121() Then
            Timer5.Start()
        Else
            Timer5.Start()
        End If
        ' The bar is reset after each poll, so it shows 10 to 100 only while a poll is running.
        pBarTestK121.Value = 0

    End Sub

#End Region

    Private Sub btnK121_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnK121.Click

        stato = 5
        nuovaTab()
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True

        ' device decides which K121 messages endSendModbusErr and endSendModbusErrFile show. It is
        ' set before customDevice and setStatoOffline run.
        device = eDevice.Device_K121
        customDevice()
        setStatoOffline()

    End Sub

    ''' <summary>
    ''' Picks the degrees, X range and units for the custom-curve editor by sensor code. A code
    ''' above 108 matches no branch, which leaves degrees and X range at 0 and the units Nothing.
    ''' </summary>
    Private Sub btnLinK121_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinK121.Click

        Dim ts As Integer = sensorsValueK121(Inpt_typeK121.SelectedIndex)
        Dim stype As String = Inpt_typeK121.SelectedItem

        Dim decX As Integer
        Dim decY As Integer

        Dim pminX As Single
        Dim pmaxX As Single
        ' For every code the Y range is the signed 16-bit range in tenths, -32768/10 to 32767/10.
        Dim pminY As Single = -3276.8
        Dim pmaxY As Single = 3276.7

        Dim punitY As String
        Dim punitX As String

        If ts = 100 Then            ' mV
            decX = 3
            decY = 3

            pminX = -150
            pmaxX = 150

            punitX = "mV"
            punitY = "mV"
        ElseIf ts = 101 Then            ' standard RTD PT100
            decX = 2
            decY = 1

            pminX = 0
            pmaxX = 400

            punitX = "Ohm"
            punitY = "°C"
        ElseIf ts = 102 Then            ' standard RTD PT500
            decX = 2
            decY = 1

            pminX = 0
            pmaxX = 1800

            punitX = "Ohm"
            punitY = "°C"
        ElseIf ts = 103 Then            ' standard TC
            decX = 3

            decY = 1
            pminX = -150
            pmaxX = 150

            punitX = "mV"
            punitY = "°C"
        ElseIf ts = 104 Then            ' Potenziometro
            decX = 2
            decY = 2

            pminX = 0
            pmaxX = 100

            punitX = "%"
            punitY = "%"
        ElseIf ts = 105 Then            ' Resistenza PT100
            decX = 2
            decY = 2

            pminX = 0
            pmaxX = 400

            punitX = "Ohm"
            punitY = "Ohm"
        ElseIf ts = 106 Then            ' Resistenza PT500
            decX = 2
            decY = 2

            pminX = 0
            pmaxX = 1800

            punitX = "Ohm"
            punitY = "Ohm"
        ElseIf ts = 107 Then            ' Segnale in tensione
            decX = 0
            decY = 0

            pminX = -3000
            pmaxX = 3000

            punitX = "mV"
            punitY = "mV"

        ElseIf ts = 108 Then            ' Segnale in corrente
            decX = 0
            decY = 0

            pminX = -2400
            pmaxX = 2400

            punitX = "uA"
            punitY = "uA"
        End If

        Dim px() As Single = {}
        Dim py() As Single = {}
        Dim pcjcx() As Single = {}
        Dim pcjcy() As Single = {}
        Dim pseg() As Integer = {}
        Dim pgrado As Integer

        Dim fpunti As String = INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keyPunti, "")
        ' The points file name in the INI is relative to the INI file's folder.
        fpunti = Path.Combine(Path.GetDirectoryName(inifile), fpunti)
        ' loadPunti fills the arrays through ByRef. On any failure they fall back to a single
        ' point at (0, 0) with degree 1.
        loadPunti(fpunti, px, py, pseg, pgrado)

        Dim fpuntiCJC As String
        Dim visibleCJC As Boolean = False

        ' Only code 103 loads CJC points. They are shown only when CJC index 0 is not selected.
        If (ts = 103) Then
            fpuntiCJC = INI_LEGGI(inifile, Inpt_typeK121.SelectedItem, keyPuntiCJC, "")
            fpuntiCJC = Path.Combine(Path.GetDirectoryName(inifile), fpuntiCJC)
            loadPuntiCJC(fpuntiCJC, pcjcx, pcjcy)
            If cmbCJCK121.SelectedIndex = 0 Then
                visibleCJC = False
            Else
                visibleCJC = True
            End If
        End If

        Dim f As frmSensorCustom
        f = New frmSensorCustom(Me, Inpt_typeK121.SelectedItem, decX, decY, pminX, pmaxX, pminY, pmaxY, punitX, punitY, px, py, pseg, pgrado, visibleCJC, pcjcx, pcjcy, ts)
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The custom curve is saved and the scale rechecked only after OK, so a cancelled
            ' editor leaves the files and INI unchanged.
            saveCfgCustom(f, Inpt_typeK121.SelectedItem, ts)
            checkScalaStato19()
        End If

    End Sub

    Private Sub loadPunti(ByVal fname As String, ByRef px() As Single, ByRef py() As Single, ByRef pseg() As Integer, ByRef pgrado As Integer)

        Try
            Dim lines() As String = System.IO.File.ReadAllLines(fname)

            pgrado = CInt(lines(0))
            ReDim px(0 To lines.Length - 3)
            ReDim py(0 To lines.Length - 3)
            ReDim pseg(0 To lines.Length - 3)

            For i As Integer = 2 To lines.Length - 1
                Dim splittedline() As String = lines(i).Split(";")
                px(i - 2) = CSng(toStrFloat(splittedline(0)))
                py(i - 2) = CSng(toStrFloat(splittedline(1)))
                ' The segment column is converted implicitly from text, so a non-numeric value
                ' throws and triggers the fallback below.
                pseg(i - 2) = splittedline(2)
            Next

        Catch ex As Exception
            pgrado = 1
            ReDim px(0)
            px(0) = 0.0
            ReDim py(0)
            py(0) = 0.0
            ReDim pseg(0)
            pseg(0) = 1

        End Try
    End Sub

    ''' <summary>
    ''' Same layout as loadPunti without the degree or segment columns. Any failure leaves both
    ''' arrays empty.
    ''' </summary>
    Public Sub loadPuntiCJC(ByVal fname As String, ByRef px() As Single, ByRef py() As Single)

        Try
            Dim lines() As String = System.IO.File.ReadAllLines(fname)

            ReDim px(0 To lines.Length - 3)
            ReDim py(0 To lines.Length - 3)

            For i As Integer = 2 To lines.Length - 1
                Dim splittedline() As String = lines(i).Split(";")
                px(i - 2) = CSng(toStrFloat(splittedline(0)))
                py(i - 2) = CSng(toStrFloat(splittedline(1)))
            Next

        Catch ex As Exception
            ReDim px(-1)
            ReDim py(-1)

        End Try
    End Sub

    Private Sub saveCfgCustom(ByRef f As frmSensorCustom, ByVal s As String, ByVal sv As Integer)

        ' All three file names come from the sensor's INI section and, like keyPunti in
        ' btnLinK121_Click, are relative to the INI file's folder.
        Dim fcalfile As String = INI_LEGGI(inifile, s, keyFile, "")
        fcalfile = Path.Combine(Path.GetDirectoryName(inifile), fcalfile)

        Dim fpunti As String = INI_LEGGI(inifile, s, keyPunti, "")
        fpunti = Path.Combine(Path.GetDirectoryName(inifile), fpunti)

        Dim fpuntiCJC As String = INI_LEGGI(inifile, s, keyPuntiCJC, "")
        fpuntiCJC = Path.Combine(Path.GetDirectoryName(inifile), fpuntiCJC)

        Dim itype As Integer = CInt(INI_LEGGI(inifile, s, keyType, ""))

        Dim cfgarray(56) As String
        ' The header is the quoted sensor name, a comma and the code, such as "name",103.
        cfgarray(0) = String.Format("""{0}"",{1}", s, sv)

        ' High byte holds the segment count and low byte the degree, e.g. 2 segments of degree 3
        ' give 0203h. Each low part must stay under 256 so it doesn't spill into the high byte.
        Dim wd As Integer = f.polys.Count * 256 + f.grado
        ' For example, type 3 with code 103 gives 3*256+103 = 871 = 0367h. Passed first, this
        ' prints as "00203H,00367H".
        Dim ws As Integer = itype * 256 + sv
        cfgarray(1) = stampaFloat(wd, ws)
        cfgarray(2) = stampaFloat(f.scalaxmin)
        cfgarray(3) = stampaFloat(f.scalaxmax)

        Dim i As Integer
        Dim j As Integer

        Dim arr As System.Collections.ArrayList

        For i = 0 To 3
            ' Only four segments are stored; segments without a limit are written as zero.
            If (i < f.max_segs.Count) Then
                cfgarray(4 + i * 12) = stampaFloat(f.max_segs(i))
            Else
                cfgarray(4 + i * 12) = stampaFloat(0, 0)
            End If
            For j = 0 To 10
                ' Coefficients the editor does not hold for segment i are written as zero words,
                ' so each block always has 11 lines.
                If f.existDato(i, j) Then
                    arr = f.polys(i)
                    cfgarray(5 + i * 12 + j) = stampaFloat(arr(j))
                Else
                    cfgarray(5 + i * 12 + j) = stampaFloat(0, 0)
                End If
            Next
        Next

        arr = f.pcjc
        For j = 0 To 3
            ' CJC lines are filled only for code 103, and pcjc must then hold at least four
            ' values.
            If (sv = 103 And arr IsNot Nothing) Then
                cfgarray(52 + j) = stampaFloat(arr(j))
            Else
                cfgarray(52 + j) = stampaFloat(0, 0)
            End If
        Next

        ' The CRC is computed while slot 56 is still empty, so it must stay the last step after
        ' all other lines are filled.
        cfgarray(56) = getCRC(cfgarray)
        System.IO.File.WriteAllLines(fcalfile, cfgarray)

        ' The Y scale goes to the INI, where btnOutScaleK121 reads it back as its defaults.
        INI_SCRIVI(inifile, s, keyScaleMin, fromStrFloat(f.scalaymin, "{0}"))
        INI_SCRIVI(inifile, s, keyScaleMax, fromStrFloat(f.scalaymax, "{0}"))

        ' The editor's points are saved beside the calibration file so loadPunti can reload them.
        ' The CJC points are saved only for code 103, the only code btnLinK121_Click loads them
        ' for.
        f.saveCfgFile(fpunti)
        If sv = 103 Then f.saveCfgFileCJC(fpuntiCJC)

    End Sub

    ''' <summary>
    ''' Writes each word as "0XXXXH", e.g. (1234h, ABCDh) gives "01234H,0ABCDH". A negative Integer
    ''' prints eight hex digits.
    ''' </summary>
    Private Function stampaFloat(ByVal w1 As Integer, ByVal w2 As Integer) As String
        Dim s As String = String.Format("0{0:X4}H,0{1:X4}H", w1, w2)
        Return s
    End Function

    ''' <summary>
    ''' setFloat fills two words in wbuf, which are printed in index order.
    ''' </summary>
    Private Function stampaFloat(ByVal f As Single) As String
        Dim wbuf(1) As Integer
        setFloat(wbuf, 0, f)
        Return stampaFloat(wbuf(0), wbuf(1))
    End Function

End Class
