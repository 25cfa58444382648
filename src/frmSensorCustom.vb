Imports ZedGraph

''' <summary>
''' Edits the points of a custom sensor curve (x, y, segment), the polynomial degree and, for a
''' thermocouple with CJC, the cold junction points; the graph shows the points and the fitted curve
''' of each segment. OK fits each segment's least-squares polynomial and, with CJC, the cubic of
''' the CJC points, for saveCfgCustom to read.
''' </summary>
Public Class frmSensorCustom

    ''' <summary>For each segment, its coefficients from x^0 up, as Single.</summary>
    Public polys As New ArrayList
    ''' <summary>For each segment, its highest x.</summary>
    Public max_segs As New ArrayList
    Public grado As Integer
    ''' <summary>The four CJC coefficients from x^0 up; Nothing when CJC is not shown.</summary>
    Public pcjc As ArrayList
    Public scalaxmin, scalaxmax, scalaymin, scalaymax As Single

    Private owner As FormProceduraGuidata
    Private xmin, xmax, ymin, ymax As Single
    Private cjc As Boolean

    Public Sub New(ByVal own As FormProceduraGuidata, ByVal nome As String, ByVal decX As Integer, ByVal decY As Integer,
                   ByVal minX As Single, ByVal maxX As Single, ByVal minY As Single, ByVal maxY As Single,
                   ByVal unitX As String, ByVal unitY As String, ByVal px() As Single, ByVal py() As Single, ByVal pseg() As Integer,
                   ByVal pgrado As Integer, ByVal showCjc As Boolean, ByVal cjcx() As Single, ByVal cjcy() As Single, ByVal codice As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        owner = own
        xmin = minX : xmax = maxX : ymin = minY : ymax = maxY
        cjc = showCjc
        Me.Text = String.Format("{0} ({1})", nome, codice)
        colX.HeaderText = "x [" & unitX & "]"
        colY.HeaderText = "y [" & unitY & "]"
        colX.DefaultCellStyle.Format = "F" & decX
        colY.DefaultCellStyle.Format = "F" & decY
        For i As Integer = 0 To px.Length - 1
            dgvPunti.Rows.Add(px(i), py(i), pseg(i))
        Next
        numGrado.Value = Math.Max(numGrado.Minimum, Math.Min(numGrado.Maximum, pgrado))
        lblCJC.Visible = cjc
        dgvCJC.Visible = cjc
        For i As Integer = 0 To cjcx.Length - 1
            dgvCJC.Rows.Add(cjcx(i), cjcy(i))
        Next
        zgGrafico.GraphPane.Title.Text = nome
        zgGrafico.GraphPane.XAxis.Title.Text = unitX
        zgGrafico.GraphPane.YAxis.Title.Text = unitY
    End Sub

    Public Function existDato(ByVal seg As Integer, ByVal ind As Integer) As Boolean
        Return seg < polys.Count AndAlso ind < CType(polys(seg), ArrayList).Count
    End Function

    ''' <summary>The grid's rows that hold numbers, as (x, y, segment); other rows are skipped.</summary>
    Private Function punti(ByVal dgv As DataGridView) As List(Of Double())
        Dim l As New List(Of Double())
        For Each r As DataGridViewRow In dgv.Rows
            Dim v(dgv.ColumnCount - 1) As Double
            Dim ok As Boolean = True
            For c As Integer = 0 To dgv.ColumnCount - 1
                ok = ok AndAlso r.Cells(c).Value IsNot Nothing AndAlso Double.TryParse(CStr(r.Cells(c).Value), v(c))
            Next
            If ok Then l.Add(v)
        Next
        Return l
    End Function

    ''' <summary>The points by segment, in segment order, each sorted by x.</summary>
    Private Function segmenti(ByVal p As List(Of Double())) As List(Of List(Of Double()))
        Return p.GroupBy(Function(v) CInt(v(2))).OrderBy(Function(g) g.Key).Select(Function(g) g.OrderBy(Function(v) v(0)).ToList()).ToList()
    End Function

    Private Shared Function fit(ByVal p As List(Of Double()), ByVal g As Integer) As Double()
        Return MathNet.Numerics.Fit.Polynomial(p.Select(Function(v) v(0)).ToArray(), p.Select(Function(v) v(1)).ToArray(), g)
    End Function

    Private Shared Function valore(ByVal c() As Double, ByVal x As Double) As Double
        Dim y As Double = 0
        For j As Integer = c.Length - 1 To 0 Step -1
            y = y * x + c(j)
        Next
        Return y
    End Function

    ''' <summary>Draws the points and, where a segment has enough of them, its fitted curve.</summary>
    Private Sub disegna()
        Dim pane As GraphPane = zgGrafico.GraphPane
        pane.CurveList.Clear()
        Dim colori() As Color = {Color.Blue, Color.Red, Color.Green, Color.Orange}
        Dim n As Integer = 0
        For Each s As List(Of Double()) In segmenti(punti(dgvPunti))
            Dim col As Color = colori(n Mod colori.Length)
            Dim pts As New PointPairList(s.Select(Function(v) v(0)).ToArray(), s.Select(Function(v) v(1)).ToArray())
            pane.AddCurve("", pts, col, SymbolType.Circle).Line.IsVisible = False
            If s.Count > numGrado.Value Then
                Dim c() As Double = fit(s, CInt(numGrado.Value))
                Dim curva As New PointPairList
                For k As Integer = 0 To 50
                    Dim x As Double = s(0)(0) + (s(s.Count - 1)(0) - s(0)(0)) * k / 50
                    curva.Add(x, valore(c, x))
                Next
                pane.AddCurve("", curva, col, SymbolType.None)
            End If
            n += 1
        Next
        zgGrafico.AxisChange()
        zgGrafico.Invalidate()
    End Sub

    Private Sub aggiorna(ByVal sender As Object, ByVal e As EventArgs) Handles numGrado.ValueChanged, dgvPunti.CellEndEdit, dgvPunti.RowsRemoved, Me.Shown
        If owner IsNot Nothing Then disegna()
    End Sub

    ''' <summary>
    ''' Fits every segment and the CJC cubic; False, with a message, when a point is out of range
    ''' or a segment has too few points for the degree.
    ''' </summary>
    Private Function calcola() As Boolean
        Dim p As List(Of Double()) = punti(dgvPunti)
        For Each v As Double() In p
            If v(0) < xmin Or v(0) > xmax Or v(1) < ymin Or v(1) > ymax Then
                owner.visualizzaMsgErrore(String.Format(My.Resources.errPuntoCustom, v(0), v(1), xmin, xmax))
                Return False
            End If
        Next
        Dim segs As List(Of List(Of Double())) = segmenti(p)
        grado = CInt(numGrado.Value)
        For Each s As List(Of Double()) In segs
            If s.Count <= grado Then
                owner.visualizzaMsgErrore(String.Format(My.Resources.errSegmentoCustom, s(0)(2), grado + 1, grado))
                Return False
            End If
        Next
        Dim pc As List(Of Double()) = punti(dgvCJC)
        If segs.Count = 0 OrElse (cjc AndAlso pc.Count < 4) Then
            owner.visualizzaMsgErrore(String.Format(My.Resources.errSegmentoCustom, 1, If(cjc, 4, grado + 1), If(cjc, 3, grado)))
            Return False
        End If
        polys.Clear()
        max_segs.Clear()
        For Each s As List(Of Double()) In segs
            polys.Add(New ArrayList(fit(s, grado).Select(Function(c) CSng(c)).ToArray()))
            max_segs.Add(CSng(s(s.Count - 1)(0)))
        Next
        scalaxmin = CSng(p.Min(Function(v) v(0)))
        scalaxmax = CSng(p.Max(Function(v) v(0)))
        scalaymin = CSng(p.Min(Function(v) v(1)))
        scalaymax = CSng(p.Max(Function(v) v(1)))
        pcjc = Nothing
        If cjc Then pcjc = New ArrayList(fit(pc, 3).Select(Function(c) CSng(c)).ToArray())
        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If calcola() Then Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>Writes the degree, a header and the points as x;y;segment, as loadPunti reads them.</summary>
    Public Sub saveCfgFile(ByVal f As String)
        Dim l As New List(Of String) From {CStr(grado), "x;y;segment"}
        For Each v As Double() In punti(dgvPunti)
            l.Add(owner.fromStrFloat(v(0), "{0}") & ";" & owner.fromStrFloat(v(1), "{0}") & ";" & CInt(v(2)))
        Next
        IO.File.WriteAllLines(f, l)
    End Sub

    ''' <summary>Writes two header lines and the CJC points as x;y, as loadPuntiCJC reads them.</summary>
    Public Sub saveCfgFileCJC(ByVal f As String)
        Dim l As New List(Of String) From {"CJC", "x;y"}
        For Each v As Double() In punti(dgvCJC)
            l.Add(owner.fromStrFloat(v(0), "{0}") & ";" & owner.fromStrFloat(v(1), "{0}"))
        Next
        IO.File.WriteAllLines(f, l)
    End Sub

End Class
