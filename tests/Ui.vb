Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Program = SredniaRuchomaSredniaWazona.My.MyProject

''' <summary>
''' Drives the program as its users do: every test body runs on one UI thread (Mono's WinForms
''' serves one at a time, and My.Forms' default instances belong to the thread that made them),
''' on a fresh default Form1, and answers the program's dialogs as they open.
''' </summary>
Friend Module Ui
    Private ReadOnly jobs As New BlockingCollection(Of Action)
    Private ReadOnly uiThread As Thread = StartThread()

    Private Function StartThread() As Thread
        Dim t As New Thread(Sub()
                                For Each job In jobs.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    ''' <summary>Runs body on the UI thread with a new main window shown, and rethrows its failure.</summary>
    Sub Run(body As Action(Of SredniaRuchomaSredniaWazona.Form1))
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim()
            jobs.Add(Sub()
                         Try
                             For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                 f.Close()
                             Next
                             Program.Forms.Form1 = Nothing
                             Dim main = Program.Forms.Form1
                             main.Show()
                             Application.DoEvents()
                             body(main)
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        failure?.Throw()
    End Sub

    ''' <summary>
    ''' Runs action, answering each modal dialog it opens in turn, as a user would: its text or file
    ''' name box gets the next answer, then its accept button is pressed. Returns each dialog's
    ''' message.
    ''' </summary>
    Function Answering(action As Action, ParamArray answers As String()) As List(Of String)
        Dim messages As New List(Of String)
        Dim pending As New Queue(Of String)(answers)
        Dim seen As New HashSet(Of Form)
        Using timer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(d) d.Modal AndAlso d.Visible).ToList()
                        If seen.Add(f) Then Answer(f, If(pending.Count > 0, pending.Dequeue(), ""), messages)
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return messages
    End Function

    Private Sub Answer(dialog As Form, reply As String, messages As List(Of String))
        Dim controls = AllControls(dialog).ToList()
        Dim message = dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If message IsNot Nothing Then
            messages.Add(CStr(message.GetValue(dialog)))
        Else
            messages.Add(String.Join(" ", controls.OfType(Of Label)().Select(Function(l) l.Text)))
            Dim box As Control = controls.OfType(Of TextBox)().FirstOrDefault()
            If box Is Nothing Then box = controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
            box.Text = reply
        End If
        Dim accept = TryCast(dialog.AcceptButton, Button)
        If accept Is Nothing Then accept = controls.OfType(Of Button)().First()
        accept.PerformClick()
    End Sub

    Private Iterator Function AllControls(parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each inner In AllControls(c)
                Yield inner
            Next
        Next
    End Function

    ''' <summary>Pumps messages until condition holds, or fails after the timeout.</summary>
    Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 30)
        Dim until = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > until Then Throw New TimeoutException("condition not met in " & seconds & " s")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Writes lines to a new temporary file and returns its path.</summary>
    Function DataFile(ParamArray lines As String()) As String
        Dim path = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllLines(path, lines)
        Return path
    End Function

    ''' <summary>Loads a file through "Wczytaj dane", picking it in the file dialog.</summary>
    Sub Load(main As SredniaRuchomaSredniaWazona.Form1, ParamArray lines As String())
        Answering(AddressOf main.WczytajDane.PerformClick, DataFile(lines))
    End Sub

    ''' <summary>Raises an event of a control through its protected On... method, as the user's action would.</summary>
    Sub Raise(control As Control, method As String, args As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {args})
    End Sub

    ''' <summary>The item of the context menu that is open now (Mono keeps its tool strips in a list).</summary>
    Function MenuItem(text As String) As ToolStripItem
        Dim all = CType(GetType(ToolStripManager).GetField("toolstrips", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing), List(Of WeakReference))
        Return all.Select(Function(w) TryCast(w.Target, ContextMenuStrip)).Last(Function(m) m IsNot Nothing AndAlso m.Visible).Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = text)
    End Function

    ''' <summary>The values of one grid column, as numbers; an empty cell gives NaN.</summary>
    Function Column(grid As DataGridView, index As Integer) As Double()
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(
            Function(r) If(r.Cells(index).Value Is Nothing, Double.NaN, CDbl(r.Cells(index).Value))).ToArray()
    End Function
End Module
