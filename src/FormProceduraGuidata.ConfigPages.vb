' Fills and checks the configuration controls of the guided procedure for several device families,
' using an INI file as the source of sensor lists, sensor ranges and tags. loadSensori and
' loadSensoriK121 build the sensor combos and the sorted code arrays that getCmbIndexSensore and
' getCmbIndexSensoreK121 search, so they must run before setStato10 or any code that maps a sensor
' code to a combo index. The setStato methods copy values read from a device, or from a CFG file
' through loadCfgDaFile, into the controls of each page. Event handlers then convert the scale
' between units and open the scale, offset and TAG dialogs. The field lastunit is shared by the
' cmbTempUnit, T120 and K120 unit handlers and is what keeps a programmatic unit selection from
' converting the scale a second time.
Imports EasyLP.clsINI
Partial Public Class FormProceduraGuidata
    Inherits Form

#Region "Routine comuni"

    ''' <summary>
    ''' Builds the Inpt_type item list and the parallel sensorsValue array from the sensor section,
    ''' ordered by ascending code, so that combo item i and sensorsValue(i) always describe the same
    ''' sensor. Returns True on success and False when the section yields nothing or a step throws.
    ''' </summary>
    Private Function loadSensori() As Boolean
        Try
            Inpt_type.Items.Clear()

            'quali sensori possiede?
            Dim sen(-1) As String
            ' Each returned entry is treated as a sensor description and is then used as a key in
            ' the same section to read that sensor's numeric code.
            sen = INI_LEGGI(inifile, sezSensori)
            ' The combo was already cleared above, so an empty section leaves it with no items and
            ' sensorsValue keeps whatever it held before.
            If sen.Length = 0 Then Return False
            'array con la descrizione dei sensori
            Dim dess(sen.Length - 1) As String
            'array con i valori corrispondenti
            sensorsValue = New Integer(sen.Length - 1) {}
            'caricamento io
            Dim valstr As String
            Dim val As Integer
            Dim i, j As Integer
            Dim t As New ArrayList
            For i = 0 To sen.Length - 1
                valstr = INI_LEGGI(inifile, sezSensori, sen(i), "")
                ' A value that CInt cannot convert throws, and the Catch below returns False with
                ' the combo empty and sensorsValue only partly filled.
                val = CInt(valstr)
                sensorsValue(i) = val
                t.Add(val)
            Next
            'sorgo i codici
            t.Sort()
            ' For each sorted code, the first unsorted position holding that code gives the
            ' description. With A=5, B=2 and C=9, the sorted codes 2, 5, 9 give the descriptions
            ' B, A, C. If two sensors share a code, both sorted slots receive the first matching
            ' name.
            For i = 0 To sen.Length - 1
                val = CInt(t.Item(i))
                For j = 0 To sen.Length - 1
                    If val = sensorsValue(j) Then
                        dess(i) = sen(j)
                        Exit For
                    End If
                Next
            Next

            'riordino l'array sensorsvalue
            For i = 0 To t.Count - 1
                ' sensorsValue is overwritten with the sorted codes only after the matching above
                ' is finished, because that matching still reads the unsorted order. In the
                ' example it ends as 2, 5, 9, lined up with B, A, C in the combo.
                sensorsValue(i) = CInt(t.Item(i))
            Next

            'inserisco i valori in cmbBoxInp
            Inpt_type.Items.AddRange(dess)

            Return True
        Catch ex As Exception
            ' Any exception is swallowed here, and the caller sees only False.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Does the same work as loadSensori for the K121 section, filling Inpt_typeK121 and
    ''' sensorsValueK121 in matching sorted order.
    ''' </summary>
    Private Function loadSensoriK121() As Boolean
        Try
            Inpt_typeK121.Items.Clear()

            'quali sensori possiede?
            Dim sen(-1) As String
            sen = INI_LEGGI(inifile, sezSensoriK121)
            If sen.Length = 0 Then Return False
            'array con la descrizione dei sensori
            Dim dess(sen.Length - 1) As String
            'array con i valori corrispondenti
            sensorsValueK121 = New Integer(sen.Length - 1) {}
            'caricamento io
            Dim valstr As String
            Dim val As Integer
            Dim i, j As Integer
            Dim t As New ArrayList
            For i = 0 To sen.Length - 1
                valstr = INI_LEGGI(inifile, sezSensoriK121, sen(i), "")
                val = CInt(valstr)
                sensorsValueK121(i) = val
                t.Add(val)
            Next
            'sorgo i codici
            t.Sort()
            For i = 0 To sen.Length - 1
                val = CInt(t.Item(i))
                For j = 0 To sen.Length - 1
                    If val = sensorsValueK121(j) Then
                        dess(i) = sen(j)
                        Exit For
                    End If
                Next
            Next

            'riordino l'array sensorsvalue
            For i = 0 To t.Count - 1
                sensorsValueK121(i) = CInt(t.Item(i))
            Next

            'inserisco i valori in cmbBoxInp
            Inpt_typeK121.Items.AddRange(dess)

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Linear search of the sorted codes. Because the codes and the combo items share one order,
    ''' the position found is the combo index. Returns -1 when the code is absent, and assigning -1
    ''' to SelectedIndex clears the combo selection.
    ''' </summary>
    Private Function getCmbIndexSensore(ByVal ts As Integer) As Integer
        Dim i As Integer
        For i = 0 To sensorsValue.Length - 1
            If ts = sensorsValue(i) Then Return i
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Same search over sensorsValueK121, giving an index into Inpt_typeK121.
    ''' </summary>
    Private Function getCmbIndexSensoreK121(ByVal ts As Integer) As Integer
        Dim i As Integer
        For i = 0 To sensorsValueK121.Length - 1
            If ts = sensorsValueK121(i) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Reads the selected sensor's scale limits from the INI section named after its description,
    ''' then checks the two scale boxes against them. With limits -200 and 850 and a start of -250,
    ''' both boxes become "-200.0" and "850.0". A box holding text that CDbl cannot convert throws,
    ''' and nothing here catches it.
    ''' </summary>
    Private Sub checkScalaStato10()
        Dim smins As Double = CDbl(toStrFloat(INI_LEGGI(inifile, CStr(Inpt_type.SelectedItem), keyScaleMin, "")))
        Dim smaxs As Double = CDbl(toStrFloat(INI_LEGGI(inifile, CStr(Inpt_type.SelectedItem), keyScaleMax, "")))

        Dim xs As Double = CDbl(txtInizioScala.Text)
        Dim xf As Double = CDbl(txtFondoScala.Text)
        ' If either end of the scale falls outside the sensor's range, both ends are reset to the
        ' full range.
        If xs < smins Or xs > smaxs Or xf < smins Or xf > smaxs Then
            xs = smins
            xf = smaxs
            txtInizioScala.Text = String.Format("{0:0.0}", xs)
            txtFondoScala.Text = String.Format("{0:0.0}", xf)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same range check to the K121 controls, using the sensor selected in
    ''' Inpt_typeK121.
    ''' </summary>
    Private Sub checkScalaStato19()
        Dim smins As Double = CDbl(toStrFloat(INI_LEGGI(inifile, CStr(Inpt_typeK121.SelectedItem), keyScaleMin, "")))
        Dim smaxs As Double = CDbl(toStrFloat(INI_LEGGI(inifile, CStr(Inpt_typeK121.SelectedItem), keyScaleMax, "")))

        Dim xs As Double = CDbl(txtInizioScalaK121.Text)
        Dim xf As Double = CDbl(txtFondoScalaK121.Text)
        If xs < smins Or xs > smaxs Or xf < smins Or xf > smaxs Then
            xs = smins
            xf = smaxs
            txtInizioScalaK121.Text = String.Format("{0:0.0}", xs)
            txtFondoScalaK121.Text = String.Format("{0:0.0}", xf)
        End If
    End Sub

#End Region

#Region "Stato 10"

    ''' <summary>
    ''' Sets up the whole input page for one sensor. The sensor type read from the INI section of
    ''' the selected sensor decides which unit items are offered, whether the wire-count, offset and
    ''' cold-junction controls are shown, and whether numbers use one or two decimals. Everything
    ''' sits inside a Try with an empty Catch, so an exception ends the method silently and leaves
    ''' any controls already changed with their new values.
    ''' </summary>
    Private Sub setStato10(ByVal ts As Integer, ByVal unit As Integer, ByVal inizioScala As Double, ByVal fineScala As Double, ByVal offset As Single, ByVal giunto As Integer, ByVal nfili As Integer, ByVal ohmType12 As Boolean)
        Try
            ' lastunit is set before any unit index is assigned. When the later cmbTempUnit
            ' assignment equals unit, cmbTempUnit_SelectedIndexChanged therefore sees no change
            ' and leaves the loaded scale values unconverted.
            lastunit = unit
            If ohmType12 Then
            Else
                Inpt_type.SelectedIndex = getCmbIndexSensore(ts)
            End If

            cmbCJC.SelectedIndex = 0
            cmbNfili.SelectedIndex = 0

            ' The type and the ohm flag are read from the section named by the selected combo
            ' item, so the sensor selection above must already be in place.
            Dim typestr As String = INI_LEGGI(inifile, CStr(Inpt_type.SelectedItem), keyType, "")
            Dim type As Integer = CInt(typestr)
            Dim sensorOhm As Integer = CInt(INI_LEGGI(inifile, CStr(Inpt_type.SelectedItem), keySensorOhm, "0"))

            If type = 1 Or type = 2 Then    'TERMOCOPPIA e RTD
                'unit di misura
                cmbTempUnit.Items.Clear()

                ' A non-zero sensorOhm value, defaulting to "0" when absent, offers only the "ohm"
                ' item and forces unit to 0 so the index assigned below exists.
                If sensorOhm <> 0 Then  'caso di unico sensore in ohm
                    cmbTempUnit.Items.Add("ohm")
                    unit = 0
                Else
                    cmbTempUnit.Items.Add("°C")
                    cmbTempUnit.Items.Add("°F")
                    If unit = 1 Then
                    End If
                End If

                cmbTempUnit.SelectedIndex = unit

                'NFILI
                cmbNfili.Items.Clear()
                cmbNfili.Items.Add(My.Resources.nfili2)
                cmbNfili.Items.Add(My.Resources.nfili3)
                cmbNfili.Items.Add(My.Resources.nfili4)
                cmbNfili.Visible = True
                lblNfiliWarningT121.Visible = True
                btnCorrezione.Visible = True
                btnCorrezione.Enabled = False   'verra' attivato quando si blocca nfili=3
                btnCorrezione.Text = My.Resources.correzioneRTD
                ' The stored values select the wire-count index: nfili 0 picks index 1, a zero
                ' offset picks index 2, and any other case picks index 0. Only that last case
                ' enables btnCorrezione.
                If nfili = 0 Then   '2 fili
                    cmbNfili.SelectedIndex = 1
                ElseIf offset = 0 Then  '4 fili
                    cmbNfili.SelectedIndex = 2
                Else    '3 fili
                    cmbNfili.SelectedIndex = 0
                    btnCorrezione.Enabled = True
                End If

                lblNfili.Visible = True

                'OFFSET
                lblOffset.Visible = True
                lblOffsetUnit.Visible = True
                lblOffsetUnit.Text = "ohm"

                txtOffset.Visible = True
                ' For these types the offset is entered directly in ohm with two decimals.
                ' btnCorrezione_Click writes its result back in the same format.
                txtOffset.ReadOnly = False
                txtOffset.Text = String.Format("{0:0.00}", offset)

                'SCALA

                lblUnitInizioScala.Text = CStr(cmbTempUnit.SelectedItem)
                lblUnitFondoScala.Text = CStr(cmbTempUnit.SelectedItem)

                If cmbTempUnit.SelectedIndex = 0 Or cmbTempUnit.SelectedIndex = 2 Then
                    txtInizioScala.Text = String.Format("{0:0.0}", inizioScala)
                    txtFondoScala.Text = String.Format("{0:0.0}", fineScala)
                Else
                    txtInizioScala.Text = String.Format("{0:0.0}", inizioScala)
                    txtFondoScala.Text = String.Format("{0:0.0}", fineScala)
                End If

                'GIUNTO FRIDDO
                lblGiunto.Visible = False
                cmbCJC.Visible = False

            ElseIf type = 3 Then    'TC

                'unit di misura
                cmbTempUnit.Items.Clear()

                cmbTempUnit.Items.Add("°C")
                cmbTempUnit.Items.Add("°F")

                cmbTempUnit.SelectedIndex = unit
                'NFILI
                cmbNfili.Visible = False
                lblNfiliWarningT121.Visible = False
                lblNfili.Visible = False
                'OFFSET
                lblOffset.Visible = True
                lblOffsetUnit.Visible = True
                lblOffsetUnit.Text = CStr(cmbTempUnit.SelectedItem)

                btnCorrezione.Visible = True
                btnCorrezione.Text = My.Resources.correzioneTC

                txtOffset.Visible = True
                ' The TC offset is in the temperature unit and is read-only here. It changes only
                ' through btnCorrezione_Click or through cmbTempUnit_SelectedIndexChanged.
                txtOffset.ReadOnly = True
                If cmbTempUnit.SelectedIndex = 0 Then
                    txtOffset.Text = String.Format("{0:0.0}", offset)
                Else
                    txtOffset.Text = String.Format("{0:0.0}", offset)
                End If

                'SCALA
                lblUnitInizioScala.Text = CStr(cmbTempUnit.SelectedItem)
                lblUnitFondoScala.Text = CStr(cmbTempUnit.SelectedItem)
                If cmbTempUnit.SelectedIndex = 0 Then
                    txtInizioScala.Text = String.Format("{0:0.0}", inizioScala)
                    txtFondoScala.Text = String.Format("{0:0.0}", fineScala)
                Else
                    txtInizioScala.Text = String.Format("{0:0.0}", inizioScala)
                    txtFondoScala.Text = String.Format("{0:0.0}", fineScala)
                End If

                'GIUNTO FRIDDO
                lblGiunto.Visible = True
                cmbCJC.Visible = True

                ' giunto is used directly as the CJC index, so it must be within the combo's item
                ' count or the Catch ends the method.
                cmbCJC.SelectedIndex = giunto

            ElseIf type = 4 Then    'MV
                'unit di misura
                cmbTempUnit.Items.Clear()

                cmbTempUnit.Items.Add("mV")

                cmbTempUnit.SelectedIndex = 0
                'NFILI
                cmbNfili.Visible = False
                lblNfiliWarningT121.Visible = False
                lblNfili.Visible = False
                'OFFSET
                lblOffset.Visible = False
                lblOffsetUnit.Visible = False

                btnCorrezione.Visible = False

                txtOffset.Visible = False

                'SCALA MISURA
                lblUnitInizioScala.Text = CStr(cmbTempUnit.SelectedItem)
                lblUnitFondoScala.Text = CStr(cmbTempUnit.SelectedItem)
                txtInizioScala.Text = String.Format("{0:0.00}", inizioScala)
                txtFondoScala.Text = String.Format("{0:0.00}", fineScala)

                'GIUNTO FRIDDO
                lblGiunto.Visible = False
                cmbCJC.Visible = False

                ' The CJC combo is hidden for this type but is still set to giunto, so its
                ' selection follows the loaded value.
                cmbCJC.SelectedIndex = giunto

            ElseIf type = 5 Then    'DF
                'unit di misura
                cmbTempUnit.Items.Clear()

                cmbTempUnit.Items.Add("%")

                cmbTempUnit.SelectedIndex = 0
                'NFILI
                cmbNfili.Visible = False
                lblNfiliWarningT121.Visible = False
                lblNfili.Visible = False
                'OFFSET
                lblOffset.Visible = False
                lblOffsetUnit.Visible = False

                btnCorrezione.Visible = False

                txtOffset.Visible = False

                'SCALA MISURA
                lblUnitInizioScala.Text = CStr(cmbTempUnit.SelectedItem)
                lblUnitFondoScala.Text = CStr(cmbTempUnit.SelectedItem)
                txtInizioScala.Text = String.Format("{0:0.00}", inizioScala)
                txtFondoScala.Text = String.Format("{0:0.00}", fineScala)

                'GIUNTO FRIDDO
                lblGiunto.Visible = False
                cmbCJC.Visible = False

                cmbCJC.SelectedIndex = giunto

            ElseIf type = 6 Then    'LP
                'unit di misura
                cmbTempUnit.Items.Clear()

                cmbTempUnit.Items.Add("mV")

                cmbTempUnit.SelectedIndex = 0
                'NFILI
                cmbNfili.Visible = False
                lblNfiliWarningT121.Visible = False
                lblNfili.Visible = False
                'OFFSET
                lblOffset.Visible = False
                lblOffsetUnit.Visible = False

                btnCorrezione.Visible = False

                txtOffset.Visible = False

                'SCALA MISURA
                lblUnitInizioScala.Text = CStr(cmbTempUnit.SelectedItem)
                lblUnitFondoScala.Text = CStr(cmbTempUnit.SelectedItem)
                txtInizioScala.Text = String.Format("{0:0.00}", inizioScala)
                txtFondoScala.Text = String.Format("{0:0.00}", fineScala)

                'GIUNTO FRIDDO
                lblGiunto.Visible = False
                cmbCJC.Visible = False

                cmbCJC.SelectedIndex = giunto

            Else    'uA
                'unit di misura
                cmbTempUnit.Items.Clear()

                cmbTempUnit.Items.Add("uA")

                cmbTempUnit.SelectedIndex = 0
                'NFILI
                cmbNfili.Visible = False
                lblNfiliWarningT121.Visible = False
                lblNfili.Visible = False
                'OFFSET
                lblOffset.Visible = False
                lblOffsetUnit.Visible = False

                btnCorrezione.Visible = False

                txtOffset.Visible = False

                'SCALA MISURA
                lblUnitInizioScala.Text = CStr(cmbTempUnit.SelectedItem)
                lblUnitFondoScala.Text = CStr(cmbTempUnit.SelectedItem)
                txtInizioScala.Text = String.Format("{0:0.00}", inizioScala)
                txtFondoScala.Text = String.Format("{0:0.00}", fineScala)

                'GIUNTO FRIDDO
                lblGiunto.Visible = False
                cmbCJC.Visible = False

                cmbCJC.SelectedIndex = giunto

            End If

            ' Sensor codes of 100 or more show the linearisation button. Lower codes hide it.
            If ts >= 100 Then
                btnLinT121.Visible = True
            Else
                btnLinT121.Visible = False
            End If

            ' checkScala runs last, after the scale boxes and the sensor selection hold the loaded
            ' values.
            checkScala()
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Stato 13"

    ''' <summary>
    ''' Fills the T120 page. ts and unit are used directly as combo indices, not through
    ''' sensorsValue. An exception is swallowed and leaves any later controls unset.
    ''' </summary>
    Private Sub setStato13(ByVal ts As Integer, ByVal unit As Integer, ByVal inizioScala As Double, ByVal fineScala As Double, ByVal offset As Single, ByVal inpfilter As Integer, ByVal nfili As Integer)

        Try
            cmbSensoreT120.SelectedIndex = ts
            ' Assigning the unit index can run cmbUnitaMisuraT120_SelectedIndexChanged while
            ' lastunit still holds the previous value, which would convert the current scale text.
            ' The scale boxes are written only afterwards, so the loaded values are what remain.
            cmbUnitaMisuraT120.SelectedIndex = unit
            lastunit = unit
            txtOffsetT120.Text = String.Format("{0:0.00}", offset)

            lblInizioScalaT120.Text = CStr(cmbUnitaMisuraT120.SelectedItem)
            lblFineScalaT120.Text = CStr(cmbUnitaMisuraT120.SelectedItem)
            txtInizioScalaT120.Text = String.Format("{0:0.0}", inizioScala)
            txtFineScalaT120.Text = String.Format("{0:0.0}", fineScala)
            'NFILI

            If nfili = 0 Then   '2 fili
                ' The offset text was written above, so selecting index 1 or 2 here runs
                ' cmbNfiliT120_SelectedIndexChanged whenever the index actually changes, and that
                ' handler replaces the offset with "0.0".
                cmbNfiliT120.SelectedIndex = 1
            ElseIf offset = 0 Then  '4 fili
                cmbNfiliT120.SelectedIndex = 2
            Else    '3 fili
                cmbNfiliT120.SelectedIndex = 0
                btnOffsetT120.Enabled = True
            End If

            ' inpfilter is a direct index into the filter combo.
            cmbFiltroHzT120.SelectedIndex = inpfilter

            checkScalaT120()
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Stato 16"

    ''' <summary>
    ''' Fills the K120 page in the same order as setStato13, and adds the two DIP-switch controls.
    ''' </summary>
    Private Sub setStato16(ByVal ts As Integer, ByVal unit As Integer, ByVal inizioScala As Double, ByVal fineScala As Double, ByVal offset As Single, ByVal inpfilter As Integer, ByVal nfili As Integer, ByVal dipsw As Integer)

        Try
            cmbSensoreK120.SelectedIndex = ts

            cmbUnitaMisuraK120.SelectedIndex = unit
            lastunit = unit

            txtOffsetK120.Text = String.Format("{0:0.00}", offset)

            lblInizioScalaK120.Text = CStr(cmbUnitaMisuraK120.SelectedItem)
            lblFineScalaK120.Text = CStr(cmbUnitaMisuraK120.SelectedItem)
            txtInizioScalaK120.Text = String.Format("{0:0.0}", inizioScala)
            txtFineScalaK120.Text = String.Format("{0:0.0}", fineScala)
            'NFILI

            If nfili = 0 Then   '2 fili
                cmbNfiliK120.SelectedIndex = 1
            ElseIf offset = 0 Then  '4 fili
                cmbNfiliK120.SelectedIndex = 2
            Else    '3 fili
                cmbNfiliK120.SelectedIndex = 0
                btnOffsetK120.Enabled = True
            End If

            cmbFiltroHzK120.SelectedIndex = inpfilter

            checkScalaK120()

            ' dipsw is split into its high byte for dip1 and its low byte for dip2. For example,
            ' 773 (0x0305) gives 3 and 5.
            dip1.setDIP(dipsw \ 256)
            dip2.setDIP(dipsw Mod 256)

        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Stato 13 e 16: eventi"

    ''' <summary>
    ''' Only index 0 enables the line correction button. Any other choice disables it and resets the
    ''' offset to "0.0", so an offset from an earlier correction does not stay in place.
    ''' </summary>
    Private Sub cmbNfiliT120_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNfiliT120.SelectedIndexChanged
        If cmbNfiliT120.SelectedIndex = 0 Then
            btnOffsetT120.Enabled = True
        Else
            btnOffsetT120.Enabled = False
            txtOffsetT120.Text = String.Format("{0:0.0}", 0)
        End If
    End Sub

    Private Sub cmbNfiliK120_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNfiliK120.SelectedIndexChanged
        If cmbNfiliK120.SelectedIndex = 0 Then
            btnOffsetK120.Enabled = True
        Else
            btnOffsetK120.Enabled = False
            txtOffsetK120.Text = String.Format("{0:0.0}", 0)
        End If
    End Sub

    ''' <summary>
    ''' Converts the scale between °C and °F, guarded by lastunit as cmbTempUnit is. The offset is
    ''' in ohm and stays as it is.
    ''' </summary>
    Private Sub cmbUnitaMisuraT120_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUnitaMisuraT120.SelectedIndexChanged
        ' lastunit is shared with cmbTempUnit and the K120 handler. An index equal to it is
        ' treated as no change, which stops the conversion from running twice on programmatic
        ' assignments.
        If cmbUnitaMisuraT120.SelectedIndex = lastunit Then Exit Sub
        lastunit = cmbUnitaMisuraT120.SelectedIndex
        If cmbUnitaMisuraT120.SelectedIndex = 1 Then
            ' Index 1 converts to °F and any other index converts back. 100.0 becomes 212.0, and
            ' each switch rounds to one decimal.
            txtInizioScalaT120.Text = String.Format("{0:0.0}", toF(CDbl(txtInizioScalaT120.Text)))
            txtFineScalaT120.Text = String.Format("{0:0.0}", toF(CDbl(txtFineScalaT120.Text)))
        Else
            txtInizioScalaT120.Text = String.Format("{0:0.0}", toC(CDbl(txtInizioScalaT120.Text)))
            txtFineScalaT120.Text = String.Format("{0:0.0}", toC(CDbl(txtFineScalaT120.Text)))
        End If
        lblInizioScalaT120.Text = CStr(cmbUnitaMisuraT120.SelectedItem)
        lblFineScalaT120.Text = CStr(cmbUnitaMisuraT120.SelectedItem)
    End Sub

    Private Sub cmbUnitaMisuraK120_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUnitaMisuraK120.SelectedIndexChanged
        ' Same guard and conversion as the T120 handler, applied to the K120 scale boxes.
        If cmbUnitaMisuraK120.SelectedIndex = lastunit Then Exit Sub
        lastunit = cmbUnitaMisuraK120.SelectedIndex
        If cmbUnitaMisuraK120.SelectedIndex = 1 Then
            txtInizioScalaK120.Text = String.Format("{0:0.0}", toF(CDbl(txtInizioScalaK120.Text)))
            txtFineScalaK120.Text = String.Format("{0:0.0}", toF(CDbl(txtFineScalaK120.Text)))
        Else
            txtInizioScalaK120.Text = String.Format("{0:0.0}", toC(CDbl(txtInizioScalaK120.Text)))
            txtFineScalaK120.Text = String.Format("{0:0.0}", toC(CDbl(txtFineScalaK120.Text)))
        End If
        lblInizioScalaK120.Text = CStr(cmbUnitaMisuraK120.SelectedItem)
        lblFineScalaK120.Text = CStr(cmbUnitaMisuraK120.SelectedItem)
    End Sub

    ''' <summary>
    ''' The 2-wire line resistance correction, in ohm, as btnCorrezione_Click does for an RTD.
    ''' </summary>
    Private Sub btnOffsetT120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffsetT120.Click
        ' Opens the correction dialog with the same arguments btnCorrezione_Click uses for types 1
        ' and 2, starting from the current offset. The value is written back only on OK, with two
        ' decimals.
        Dim f As New frmOffset(1, CStr(cmbModbusCom.SelectedItem), CSng(txtOffsetT120.Text), "ohm", 50, 0, offline)
        If f.ShowDialog() = DialogResult.OK Then
            txtOffsetT120.Text = String.Format("{0:0.00}", f.numOffset.Value)
        End If
    End Sub

    Private Sub btnOffsetK120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffsetK120.Click
        Dim f As New frmOffset(1, CStr(cmbModbusCom.SelectedItem), CSng(txtOffsetK120.Text), "ohm", 50, 0, offline)
        If f.ShowDialog() = DialogResult.OK Then
            txtOffsetK120.Text = String.Format("{0:0.00}", f.numOffset.Value)
        End If
    End Sub

    ''' <summary>
    ''' The scale dialog within the range that checkScalaT120 applies for the sensor and unit.
    ''' </summary>
    Private Sub btnScalaT120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScalaT120.Click
        ' The allowed range starts at -200 to 650, narrows to -60 to 250 when sensor index 1 is
        ' selected, and is converted when the unit index is 1. In °F, for example, -200 to 650
        ' becomes -328 to 1202. The dialog's results f.x4 and f.x20 become the new scale start and
        ' end.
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
        Dim f As New frmScala(CStr(cmbUnitaMisuraT120.SelectedItem), CDbl(txtInizioScalaT120.Text), CDbl(txtFineScalaT120.Text), 1, CSng(inizio), CSng(fine))
        If f.ShowDialog() = DialogResult.OK Then
            txtInizioScalaT120.Text = String.Format("{0:0.0}", f.x4)
            txtFineScalaT120.Text = String.Format("{0:0.0}", f.x20)
        End If
    End Sub

    Private Sub btnScalaK120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScalaK120.Click
        ' Same range rules as btnScalaT120_Click, applied to the K120 controls.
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
        Dim f As New frmScala(CStr(cmbUnitaMisuraK120.SelectedItem), CDbl(txtInizioScalaK120.Text), CDbl(txtFineScalaK120.Text), 1, CSng(inizio), CSng(fine))
        If f.ShowDialog() = DialogResult.OK Then
            txtInizioScalaK120.Text = String.Format("{0:0.0}", f.x4)
            txtFineScalaK120.Text = String.Format("{0:0.0}", f.x20)
        End If
    End Sub

#End Region

#Region "BOTTONI"
    ''' <summary>
    ''' Converts an absolute temperature. For example, 100 °C gives 32 + 180 = 212 °F, and toC maps
    ''' 212 back to 100.
    ''' </summary>
    Private Function toF(ByVal c As Double) As Double
        Return 32 + (c * 9 / 5)
    End Function
    Private Function toC(ByVal f As Double) As Double
        Return (f - 32) / 9 * 5
    End Function
    ''' <summary>
    ''' Converts a temperature difference, so there is no 32 offset: 10 °C of difference is 18 °F.
    ''' The TC offset is converted this way because it is a correction, not a reading.
    ''' </summary>
    Private Function toDF(ByVal c As Double) As Double
        Return c * 9 / 5
    End Function
    Private Function toDC(ByVal f As Double) As Double
        Return f / 9 * 5
    End Function

    ''' <summary>
    ''' Opens the scale dialog with the selected sensor's INI limits as bounds. The result is
    ''' written with one decimal for temperature types 1 to 3 and two decimals for the others,
    ''' matching the formats setStato10 uses.
    ''' </summary>
    Private Sub btnOutScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutScale.Click

        Dim typestr As String = INI_LEGGI(inifile, CStr(Inpt_type.SelectedItem), keyType, "")
        Dim type As Integer = CInt(typestr)
        Dim smins As Double = CDbl(toStrFloat(INI_LEGGI(inifile, CStr(Inpt_type.SelectedItem), keyScaleMin, "")))
        Dim smaxs As Double = CDbl(toStrFloat(INI_LEGGI(inifile, CStr(Inpt_type.SelectedItem), keyScaleMax, "")))
        ' The INI limits are converted only for temperature types shown in °F. For example, -200
        ' to 850 becomes -328 to 1562, so the bounds match the unit of the scale boxes.
        If type = 1 Or type = 2 Or type = 3 Then
            If cmbTempUnit.SelectedIndex = 1 Then
                smins = toF(smins)
                smaxs = toF(smaxs)
            End If
        End If

        Dim f As New frmScala(CStr(cmbTempUnit.SelectedItem), CDbl(txtInizioScala.Text), CDbl(txtFondoScala.Text), 1, CSng(smins), CSng(smaxs))

        If f.ShowDialog() = DialogResult.OK Then
            If type = 1 Or type = 2 Or type = 3 Then
                txtInizioScala.Text = String.Format("{0:0.0}", f.x4)
                txtFondoScala.Text = String.Format("{0:0.0}", f.x20)
            Else
                txtInizioScala.Text = String.Format("{0:0.00}", f.x4)
                txtFondoScala.Text = String.Format("{0:0.00}", f.x20)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chooses the correction dialog from the sensor type. Types 1 and 2 use mode 1 with the label
    ''' unit, which setStato10 sets to "ohm", and bounds 50 and 0. Every other type uses mode 2 with
    ''' the temperature unit and bounds 85 and -40.
    ''' </summary>
    Private Sub btnCorrezione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrezione.Click

        Dim typestr As String = INI_LEGGI(inifile, CStr(Inpt_type.SelectedItem), keyType, "")
        Dim type As Integer = CInt(typestr)

        Dim f As frmOffset
        If type = 1 Then
            f = New frmOffset(1, CStr(cmbModbusCom.SelectedItem), CSng(txtOffset.Text), lblOffsetUnit.Text, 50, 0, offline)
        ElseIf type = 2 Then
            f = New frmOffset(1, CStr(cmbModbusCom.SelectedItem), CSng(txtOffset.Text), lblOffsetUnit.Text, 50, 0, offline)
        Else
            f = New frmOffset(2, CStr(cmbModbusCom.SelectedItem), CSng(txtOffset.Text), CStr(cmbTempUnit.SelectedItem), 85, -40, offline)
        End If

        If f.ShowDialog() = DialogResult.OK Then
            ' Two decimals for the ohm offset of types 1 and 2, and one decimal for the
            ' temperature offset, matching setStato10.
            If type = 1 Or type = 2 Then
                txtOffset.Text = String.Format("{0:0.00}", f.numOffset.Value)
            Else
                txtOffset.Text = String.Format("{0:0.0}", f.numOffset.Value)
            End If
        End If
    End Sub

#End Region

#Region "Stato 9"

    ''' <summary>
    ''' Shows the firmware value, the serial number and the tag. When no tag is passed, the tag is
    ''' looked up in the INI file by serial number. Exceptions, such as an sn array shorter than two
    ''' items, are swallowed.
    ''' </summary>
    Private Sub setStato9(ByVal fw As Integer, ByVal sn() As Integer, ByVal tag As String)

        Try
            ' Only the low byte of fw is shown. For example, 274 (0x0112) displays as "18".
            txtVersione.Text = String.Format("{0}", fw Mod 256)
            ' The serial number is the two words in hex, each padded to four digits. For example,
            ' {0x12, 0xABCD} gives "0012ABCD".
            txtNumSerie.Text = String.Format("{0}{1}", toHexString(sn(0)), toHexString(sn(1)))

            If tag.Length = 0 Then
                txtTAG.Text = trovaTAG(txtNumSerie.Text)
            Else
                txtTAG.Text = tag
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Left-pads the uppercase hex form with zeros to four characters. Longer values, including
    ''' negative ones, which print as eight digits, are returned unpadded.
    ''' </summary>
    Private Function toHexString(ByVal v As Integer) As String
        Dim s As String
        s = v.ToString("X")
        If s.Length < 4 Then
            Dim i As Integer
            For i = 1 To 4 - s.Length
                s = "0" + s
            Next
        End If
        Return s
    End Function

    ''' <summary>
    ''' Returns the tag stored under the serial number in the tags section, or the noTAG resource
    ''' when there is none.
    ''' </summary>
    Private Function trovaTAG(ByVal sn As String) As String
        Return INI_LEGGI(inifile, sezTags, sn, My.Resources.noTAG)
    End Function
    Private Sub modificaTAG(ByVal sn As String, ByVal t As String)
        INI_SCRIVI(inifile, sezTags, sn, t)
    End Sub
    ''' <summary>
    ''' The edited tag is shown and also stored at once under the serial number currently displayed.
    ''' Cancelling changes nothing.
    ''' </summary>
    Private Sub btnEditTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditTag.Click
        Dim f As New frmTAG(txtNumSerie.Text, txtTAG.Text)
        If f.ShowDialog() = DialogResult.OK Then
            txtTAG.Text = f.txtTAG.Text
            modificaTAG(txtNumSerie.Text, txtTAG.Text)
        End If
    End Sub
#End Region

#Region "Stato 11"
    ''' <summary>
    ''' Each argument is used directly as a combo index. There is no Try here, so a value outside a
    ''' combo's item range throws ArgumentOutOfRangeException back to the caller.
    ''' </summary>
    Private Sub setStato11(ByVal j3open As Integer, ByVal outmode As Integer, ByVal outscale As Integer, ByVal fault As Integer, ByVal filter As Integer)

        cmbOutInv.SelectedIndex = outmode
        cmbOutOver.SelectedIndex = outscale
        cmbOutFault.SelectedIndex = fault
        cmbFilter.SelectedIndex = filter
        cmbTestJ3open.SelectedIndex = j3open
    End Sub

#End Region

#Region "Stato 14"

    ''' <summary>
    ''' Output settings for the T120 page, taken as direct combo indices, with no exception
    ''' handling.
    ''' </summary>
    Private Sub setStato14(ByVal outmode As Integer, ByVal outscale As Integer, ByVal fault As Integer, ByVal filter As Integer)

        cmbOutModeT120.SelectedIndex = outmode
        cmbOutOverT120.SelectedIndex = outscale
        cmbOutFaultT120.SelectedIndex = fault
        cmbOutFilterT120.SelectedIndex = filter

    End Sub

#End Region

#Region "Stato 17"

    ''' <summary>
    ''' Output settings for the K120 page, taken as direct combo indices, with no exception
    ''' handling.
    ''' </summary>
    Private Sub setStato17(ByVal outmode As Integer, ByVal outscale As Integer, ByVal fault As Integer, ByVal filter As Integer)

        cmbUscitaModoK120.SelectedIndex = outmode
        cmbUscitaOverK120.SelectedIndex = outscale
        cmbUscitaFaultK120.SelectedIndex = fault
        cmbUscitaFiltroK120.SelectedIndex = filter

    End Sub

#End Region

#Region "COMBO COMUNI"

    ''' <summary>
    ''' Converts the scale boxes, and the TC offset, when the user changes the unit on the main
    ''' input page. The type is read again from the INI file on each call.
    ''' </summary>
    Private Sub cmbTempUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTempUnit.SelectedIndexChanged

        ' lastunit is updated before any conversion, so assignments made by setStato10 with the
        ' same index exit here.
        If cmbTempUnit.SelectedIndex = lastunit Then Exit Sub

        lastunit = cmbTempUnit.SelectedIndex


        Dim typestr As String = INI_LEGGI(inifile, CStr(Inpt_type.SelectedItem), keyType, "")
        Dim type As Integer = CInt(typestr)

        ' "°C" and "ohm" run toC on the scale and "°F" runs toF. Values are rounded to one decimal
        ' on each change.
        If cmbTempUnit.SelectedItem = "°C" Or cmbTempUnit.SelectedItem = "ohm" Then
            txtInizioScala.Text = String.Format("{0:0.0}", toC(CDbl(txtInizioScala.Text)))
            txtFondoScala.Text = String.Format("{0:0.0}", toC(CDbl(txtFondoScala.Text)))
            lblUnitInizioScala.Text = CStr(cmbTempUnit.SelectedItem)
            lblUnitFondoScala.Text = CStr(cmbTempUnit.SelectedItem)
            ' Only the TC offset follows the unit, and it is converted as a difference with toDC
            ' or toDF. For types 1 and 2 the offset stays in ohm.
            If type = 3 Then
                txtOffset.Text = String.Format("{0:0.0}", toDC(CDbl(txtOffset.Text)))
                lblOffsetUnit.Text = CStr(cmbTempUnit.SelectedItem)
            Else
            End If


        ElseIf cmbTempUnit.SelectedItem = "°F" Then
            txtInizioScala.Text = String.Format("{0:0.0}", toF(CDbl(txtInizioScala.Text)))
            txtFondoScala.Text = String.Format("{0:0.0}", toF(CDbl(txtFondoScala.Text)))
            lblUnitInizioScala.Text = CStr(cmbTempUnit.SelectedItem)
            lblUnitFondoScala.Text = CStr(cmbTempUnit.SelectedItem)
            If type = 3 Then
                txtOffset.Text = String.Format("{0:0.0}", toDF(CDbl(txtOffset.Text)))
                lblOffsetUnit.Text = CStr(cmbTempUnit.SelectedItem)
            Else
            End If

        Else
            ' Units such as mV, % or uA leave the boxes as they are.
            Exit Sub
        End If

    End Sub

#End Region

#Region "Caricamento da file CFG"
    ''' <summary>
    ''' Loads one configuration from the general section of file f, then fills the input page, the
    ''' output page and the identity fields in that order. Each value goes through CInt or CSng, and
    ''' nothing here catches a conversion that throws.
    ''' </summary>
    Private Sub loadCfgDaFile(ByVal f As String)
        Dim ts, unit, nfili, giunto, outmode, outscale, filter, j3open, fault As Integer
        Dim offset As Single
        Dim inizioScala, fineScala As Single
        'LEGGO OFFSET
        ts = CInt(INI_LEGGI(f, sezGenerale, keySensor, ""))
        unit = CInt(INI_LEGGI(f, sezGenerale, keyUnitSensor, ""))
        nfili = CInt(INI_LEGGI(f, sezGenerale, keyNfili, ""))
        offset = CSng(INI_LEGGI(f, sezGenerale, keyOffset, ""))
        inizioScala = CSng(INI_LEGGI(f, sezGenerale, keyInizioScala, ""))
        fineScala = CSng(INI_LEGGI(f, sezGenerale, keyFondoScala, ""))
        giunto = CInt(INI_LEGGI(f, sezGenerale, keyCJC, ""))
        outmode = CInt(INI_LEGGI(f, sezGenerale, keyOutInv, ""))
        outscale = CInt(INI_LEGGI(f, sezGenerale, keyOutOver, ""))
        fault = CInt(INI_LEGGI(f, sezGenerale, keyOutFault, ""))
        filter = CInt(INI_LEGGI(f, sezGenerale, keyFilter, ""))
        j3open = CInt(INI_LEGGI(f, sezGenerale, keyJ3open, ""))
        ' Passing ohmType12 as False makes setStato10 select the sensor from ts through
        ' getCmbIndexSensore, so loadSensori must already have run.
        setStato10(ts, unit, inizioScala, fineScala, offset, giunto, nfili, False)
        ' setStato11 takes j3open first, before the output settings.
        setStato11(j3open, outmode, outscale, fault, filter)

        Dim serNum(1) As Integer
        serNum(0) = 0
        serNum(1) = 0

        ' A zero firmware and serial display as "0" and "00000000". The empty tag makes setStato9
        ' look up the tag stored under that serial.
        setStato9(0, serNum, "")

    End Sub

#End Region

End Class
