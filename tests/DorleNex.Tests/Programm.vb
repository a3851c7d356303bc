Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the program as its users start it: the VB application framework on a thread of its own,
''' with its main form Form1. Every modal box it opens is answered on that thread by the answers
''' a test has queued, or else recorded and closed.
''' </summary>
Public Module Programm
    Public ReadOnly Boxen As New List(Of String)
    Public Mitschrift As Action(Of String)
    Private ReadOnly Antworten As New List(Of Tuple(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly Erledigt As New HashSet(Of Form)
    Private Invoker As Control
    Private Haupt As DorleNex.Form1

    ''' <summary>
    ''' Starts the UI thread, creates the program's objects on it and returns once the start is done.
    ''' </summary>
    Public Sub UiStarten(ByVal Start As Action)
        If Invoker IsNot Nothing Then Exit Sub
        Dim Bereit As New ManualResetEventSlim()
        Dim t As New Thread(Sub()
                                Invoker = New Control()
                                Invoker.CreateControl()
                                Dim Uhr As New System.Windows.Forms.Timer With {.Interval = 100}
                                AddHandler Uhr.Tick, AddressOf Antworten_Tick
                                Uhr.Start()
                                Bereit.Set()
                                Start()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Bereit.Wait()
    End Sub

    ''' <summary>
    ''' Starts the program through its application framework; returns when Form1 is shown
    ''' and its Load has set the title.
    ''' </summary>
    Public Function ProgrammStarten() As DorleNex.Form1
        If Haupt IsNot Nothing Then Return Haupt
        UiStarten(Sub() Call New DorleNex.My.MyApplication().Run(New String() {}))
        Dim Ende As Date = Date.Now.AddMinutes(1)
        Do
            Thread.Sleep(200)
            Dim f As DorleNex.Form1 = Ui(Function() DorleNex.My.MyProject.Forms.Form1)
            If Ui(Function() f.Visible AndAlso f.Text.StartsWith("DorleNex ")) Then
                Haupt = f
                Return f
            End If
        Loop Until Date.Now > Ende
        Throw New TimeoutException("Form1 did not open; open: " & String.Join(", ", Ui(Function() Application.OpenForms.Cast(Of Form).Select(Function(x) x.Name & "/" & x.Text).ToList())) & "; boxes: " & String.Join(" | ", Boxen))
    End Function

    Public Function Ui(Of T)(ByVal f As Func(Of T)) As T
        Return CType(Invoker.Invoke(f), T)
    End Function

    Public Sub Ui(ByVal a As Action)
        Invoker.Invoke(a)
    End Sub

    ''' <summary>
    ''' Queues an answer for the next modal form of type TForm.
    ''' </summary>
    Public Sub Antwort(Of TForm As Form)(ByVal a As Action(Of TForm))
        Anstellen(Function(f) TypeOf f Is TForm AndAlso f.GetType().Name <> "MessageBoxForm", Sub(f) a(CType(f, TForm)))
    End Sub

    ''' <summary>
    ''' Queues the answer for the next message box: its result (OK, Yes, No, Cancel).
    ''' </summary>
    Public Sub BoxAntwort(ByVal Ergebnis As DialogResult)
        Anstellen(Function(f) f.GetType().Name = "MessageBoxForm", Sub(f) f.DialogResult = Ergebnis)
    End Sub

    ''' <summary>
    ''' Answers the next InputBox with a text, or cancels it with Nothing.
    ''' </summary>
    Public Sub EingabeAntwort(ByVal Text As String)
        Anstellen(Function(f) f.Controls.OfType(Of TextBox).Count = 1 AndAlso f.GetType() Is GetType(Form),
                  Sub(f)
                      If Text IsNot Nothing Then f.Controls.OfType(Of TextBox).Single().Text = Text
                      f.DialogResult = If(Text Is Nothing, DialogResult.Cancel, DialogResult.OK)
                  End Sub)
    End Sub

    ''' <summary>
    ''' Answers the next open or save file dialog by typing a file name and pressing its button.
    ''' </summary>
    Public Sub DateiAntwort(ByVal Datei As String)
        Anstellen(Function(f) f.GetType().Name = "DialogForm",
                  Sub(f)
                      f.Controls.OfType(Of ComboBox).Single(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = Datei
                      f.Controls.OfType(Of Button).First(Function(c) c.Text = "Open" OrElse c.Text = "Save").PerformClick()
                  End Sub)
    End Sub

    Private Sub Anstellen(ByVal Passt As Func(Of Form, Boolean), ByVal Tun As Action(Of Form))
        SyncLock Antworten
            Antworten.Add(Tuple.Create(Passt, Tun))
        End SyncLock
    End Sub

    Private Sub Antworten_Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible OrElse Erledigt.Contains(f) Then Continue For
            Erledigt.Add(f)
            AddHandler f.VisibleChanged, AddressOf Verborgen
            If f.GetType().Name = "MessageBoxForm" Then
                Dim Text As String = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                SyncLock Boxen
                    Boxen.Add(Text)
                End SyncLock
                If Mitschrift IsNot Nothing Then Mitschrift(Text)
            End If
            Dim Form As Form = f
            ' The answer runs after this tick, from the modal loop, so that it may open the next box.
            Invoker.BeginInvoke(New Action(Sub() Beantworten(Form)))
        Next
    End Sub

    ''' <summary>
    ''' A dialog's default instance is shown again after it was closed: it counts as new then.
    ''' </summary>
    Private Sub Verborgen(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As Form = CType(sender, Form)
        If f.Visible Then Exit Sub
        Erledigt.Remove(f)
        RemoveHandler f.VisibleChanged, AddressOf Verborgen
    End Sub

    Private Sub Beantworten(ByVal f As Form)
        Dim a As Tuple(Of Func(Of Form, Boolean), Action(Of Form))
        SyncLock Antworten
            a = Antworten.FirstOrDefault(Function(x) x.Item1.Invoke(f))
            If a IsNot Nothing Then Antworten.Remove(a)
        End SyncLock
        If a IsNot Nothing Then
            Try
                a.Item2.Invoke(f)
            Catch ex As Exception
                Boxen.Add("Fehler in der Antwort an " & f.Name & ": " & ex.Message)
                f.DialogResult = DialogResult.Cancel
            End Try
        Else
            If f.GetType().Name <> "MessageBoxForm" Then Boxen.Add("unerwartet: " & f.Name)
            f.DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' The texts of the message boxes seen since the last call.
    ''' </summary>
    Public Function NeueBoxen() As List(Of String)
        SyncLock Boxen
            Dim l As New List(Of String)(Boxen)
            Boxen.Clear()
            Return l
        End SyncLock
    End Function

    ''' <summary>
    ''' Calls a private member of the program's code, as its own wiring would.
    ''' </summary>
    Public Function Aufruf(ByVal Ziel As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        Dim m As MethodInfo = Ziel.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static)
        Try
            Return m.Invoke(Ziel, Args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>
    ''' Raises an event of a control through its own On... method, so that every handler wired to
    ''' it runs.
    ''' </summary>
    Public Sub Ereignis(ByVal c As Object, ByVal Name As String, ByVal e As EventArgs)
        Dim m As MethodInfo = c.GetType().GetMethod("On" & Name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing)
        If m Is Nothing Then m = c.GetType().GetMethod("On" & Name, BindingFlags.NonPublic Or BindingFlags.Instance)
        Try
            m.Invoke(c, {e})
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    ''' <summary>
    ''' Runs an action with a recording xdg-open first on PATH and returns what it was asked to open.
    ''' </summary>
    Public Function Geöffnet(ByVal Tun As Action) As String()
        Dim Ordner As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "dorlenex-xdg")).FullName
        Dim Skript As String = IO.Path.Combine(Ordner, "xdg-open"), Liste As String = IO.Path.Combine(Ordner, "geöffnet")
        IO.File.WriteAllText(Skript, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & Liste & """" & vbLf)
        Diagnostics.Process.Start("chmod", "755 """ & Skript & """").WaitForExit()
        IO.File.Delete(Liste)
        Dim Pfad As String = Environment.GetEnvironmentVariable("PATH")
        Try
            Environment.SetEnvironmentVariable("PATH", Ordner & ":" & Pfad)
            Tun()
            Dim Ende As Date = Date.Now.AddSeconds(3)
            Do Until IO.File.Exists(Liste) OrElse Date.Now > Ende
                Thread.Sleep(50)
            Loop
            Thread.Sleep(200)
            Return If(IO.File.Exists(Liste), IO.File.ReadAllLines(Liste), New String() {})
        Finally
            Environment.SetEnvironmentVariable("PATH", Pfad)
        End Try
    End Function

    ''' <summary>
    ''' Sends commands to the device as they are, through the program's own Schreiben.
    ''' </summary>
    Public Sub Senden(ParamArray Befehle() As String)
        Ui(Sub()
               For Each b As String In Befehle
                   Haupt.Schreiben(b)
               Next
           End Sub)
    End Sub

    Public Sub Enter(ByVal c As Control)
        Ereignis(c, "KeyDown", New KeyEventArgs(Keys.Enter))
    End Sub
End Module
