Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the main window on a copy of the shipped settings folder and answers the dialogs that
''' the program opens: each message box is recorded and closed with Answer, and each other dialog
''' goes to the handler queued for its type.
''' </summary>
Public Class Harness
    Implements IDisposable

    Public ReadOnly Form As FormProceduraGuidata
    Public ReadOnly Dir As String
    Private ReadOnly root As String
    Private ReadOnly culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Private ReadOnly handlers As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private WithEvents watch As New Timer With {.Interval = 30}

    Public Sub New(Optional ByVal prepare As Action(Of String) = Nothing)
        ' The program finds its settings at DORLELIO/DORLELIO below the working directory.
        root = Path.Combine(Path.GetTempPath(), "easylp-" & Guid.NewGuid().ToString("N"))
        Dir = Path.Combine(root, "DORLELIO", "DORLELIO")
        Dim src As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DORLELIO", "DORLELIO")
        Directory.CreateDirectory(Dir)
        Environment.CurrentDirectory = root
        For Each f As String In Directory.GetFiles(src)
            File.Copy(f, Path.Combine(Dir, Path.GetFileName(f)))
        Next
        If prepare IsNot Nothing Then prepare(Ini)
        Dim exeDir As String = AppDomain.CurrentDomain.BaseDirectory
        FormProceduraGuidata.defaultT121INI = Path.Combine(exeDir, "default.t121")
        FormProceduraGuidata.defaultT120INI = Path.Combine(exeDir, "default.t120")
        FormProceduraGuidata.defaultK120INI = Path.Combine(exeDir, "default.k120rtd")
        FormProceduraGuidata.defaultK121INI = Path.Combine(exeDir, "default.k121")
        ' Mono's file dialog opens the Desktop folder and, where it is missing, waits on a warning box.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Form = New FormProceduraGuidata()
        watch.Start()
        Form.Show()
        Application.DoEvents()
    End Sub

    Public ReadOnly Property Ini As String
        Get
            Return Path.Combine(Dir, "DORLELIO.ini")
        End Get
    End Property

    ''' <summary>The page on show, by its stato (its designer index).</summary>
    Public ReadOnly Property Page As Integer
        Get
            Return Integer.Parse(Form.TabControl1.TabPages(0).Name.Substring(7)) - 1
        End Get
    End Property

    ''' <summary>Handles the next dialog of type T with the action.</summary>
    Public Sub OnDialog(Of T As Form)(ByVal action As Action(Of T))
        handlers.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) action(CType(f, T))))
    End Sub

    ''' <summary>Answers the next file dialog with the path.</summary>
    Public Sub OnFileDialog(ByVal fileName As String)
        handlers.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(FileDialog), Sub(f)
            Dim all As New List(Of Control)
            Dim walk As Action(Of Control) = Sub(c)
                                                 all.Add(c)
                                                 For Each ch As Control In c.Controls : walk(ch) : Next
                                             End Sub
            walk(f)
            all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
            all.OfType(Of Button)().First(Function(b) b.Text.Contains("Open") OrElse b.Text.Contains("Save")).PerformClick()
        End Sub))
    End Sub

    ''' <summary>Lets the program run (timers, dialogs) for ms milliseconds, or until done.</summary>
    Public Sub Pump(ByVal ms As Integer, Optional ByVal done As Func(Of Boolean) = Nothing)
        Dim w As Stopwatch = Stopwatch.StartNew()
        Do While w.ElapsedMilliseconds < ms AndAlso (done Is Nothing OrElse Not done())
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Sub Click(ByVal b As Button)
        Assert.True(b.Enabled AndAlso b.Visible, b.Name & " is not clickable; messages: " & String.Join(" | ", Messages))
        b.PerformClick()
        Application.DoEvents()
    End Sub

    Private Sub watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles watch.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f Is Form OrElse Not f.Visible Then Continue For
            If TypeOf f Is frmVisualizzaMessaggio Then
                Messages.Add(CType(f, frmVisualizzaMessaggio).lblMessaggio.Text)
                f.DialogResult = If(CType(f, frmVisualizzaMessaggio).btnAnnulla.Visible, Answer, DialogResult.OK)
                Continue For
            End If
            Dim kind As Type = If(f.GetType().Assembly Is GetType(Form).Assembly, GetType(FileDialog), f.GetType())
            Dim i As Integer = handlers.FindIndex(Function(p) p.Key Is kind)
            If i < 0 Then Continue For
            Dim handler As Action(Of Form) = handlers(i).Value
            handlers.RemoveAt(i)
            ' Run outside the tick, so that a dialog the handler opens is answered too.
            f.BeginInvoke(handler, f)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answer = DialogResult.OK
        Form.Close()
        watch.Stop()
        Form.Dispose()
        Threading.Thread.CurrentThread.CurrentCulture = culture
        Threading.Thread.CurrentThread.CurrentUICulture = culture
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(root, True)
    End Sub

End Class
