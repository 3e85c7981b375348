Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading
Imports Microsoft.VisualBasic.ApplicationServices

''' <summary>
''' Runs test steps on one thread, the way the program runs on its own: the default forms are the same
''' in every test, and the dialogs they open (MsgBox, InputBox, the folder dialog, the program's forms)
''' are answered in turn as a person would.
''' </summary>
Friend Module Ui
    Friend ReadOnly Root As String = FindRoot()
    Friend ReadOnly ExplorerLog As String = Path.GetTempFileName()
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Answered As New HashSet(Of Form)
    Private Replies As New Queue(Of Object)
    Private Seen As List(Of String)
    Private Failure As Exception
    Private WithEvents Clock As System.Windows.Forms.Timer
    Private Started As Boolean

    Private Function FindRoot() As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(d, "stubs", "explorer"))
            d = Path.GetDirectoryName(d.TrimEnd("/"c))
        Loop
        Return d
    End Function

    Friend ReadOnly Property MainWindow As Main
        Get
            Return My.MyProject.Forms.Main
        End Get
    End Property

    ''' <summary>Runs the step on the program's thread; each dialog it opens takes the next reply and
    ''' the texts those dialogs showed come back.</summary>
    Friend Function Run(ByVal steps As Action, ByVal ParamArray replies() As Object) As List(Of String)
        Dim failure As Exception = Nothing, done As New ManualResetEventSlim, texts As New List(Of String)
        Work.Add(Sub()
                     Try
                         If Not Started Then Start()
                         Seen = texts
                         Ui.Replies = New Queue(Of Object)(replies)
                         Ui.Failure = Nothing
                         steps()
                         If Ui.Failure IsNot Nothing Then Throw Ui.Failure
                         If Ui.Replies.Count > 0 Then Throw New Exception("Unused replies; dialogs seen: " & String.Join(" | ", texts))
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("Dialogs seen: " & String.Join(" | ", texts))
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Return texts
    End Function

    Private Sub Loop_()
        For Each item In Work.GetConsumingEnumerable()
            item()
        Next
    End Sub

    ''' <summary>Starts the program as My.Application does: the Startup event, then the main form.</summary>
    Private Sub Start()
        Started = True
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName)
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Root, "stubs") & ":" & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("EXPLORER_LOG", ExplorerLog)
        Clock = New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
        Dim app As New My.MyApplication
        Call_(app, GetType(WindowsFormsApplicationBase), "OnStartup", New StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)(New String() {})))
        Call_(app, GetType(WindowsFormsApplicationBase), "OnCreateMainForm")
        CType(GetType(WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app), Form).Show()
    End Sub

    Friend Function Call_(ByVal target As Object, ByVal type As Type, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return type.GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    Private Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
    End Function

    ''' <summary>Releases a key over the main form, which its KeyUp handles.</summary>
    Friend Sub Press(ByVal keys As Keys)
        Call_(MainWindow, GetType(Control), "OnKeyUp", New KeyEventArgs(keys))
    End Sub

    ''' <summary>Clicks an item of the toolbar or of the tree's context menu, as Mono's tool strips do
    ''' on a mouse click (their items' PerformClick raises Click alone).</summary>
    Friend Sub Pick(ByVal item As ToolStripItem)
        Call_(item.Owner, GetType(ToolStrip), "OnItemClicked", New ToolStripItemClickedEventArgs(item))
    End Sub

    Private Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    Private Sub Click(ByVal f As Form, ByVal text As String)
        Controls(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        Answered.RemoveWhere(Function(f) Not f.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Not f.Modal OrElse Answered.Contains(f) Then Continue For
            Answered.Add(f)
            If Replies.Count = 0 Then
                Seen.Add("unexpected: " & f.Text)
                f.Close()
                Continue For
            End If
            ' Answered after the tick, since Mono fires no tick while one runs and the answer may
            ' open further dialogs.
            Dim reply As Object = Replies.Dequeue()
            f.BeginInvoke(New Action(Sub()
                                         Try
                                             Answer(f, reply)
                                         Catch ex As Exception
                                             If Failure Is Nothing Then Failure = ex
                                             f.Close()
                                         End Try
                                     End Sub))
        Next
    End Sub

    Private Sub Answer(ByVal f As Form, ByVal reply As Object)
        Dim tree = Controls(f).FirstOrDefault(Function(c) c.GetType().Name = "FolderBrowserTreeView")
        If TypeOf reply Is Action(Of Form) Then
            CType(reply, Action(Of Form))(f)
        ElseIf f.GetType().Name = "MessageBoxForm" Then
            Seen.Add(CStr(Field(f, "msgbox_text")))
            Click(f, CStr(reply))
        ElseIf tree IsNot Nothing Then
            Dim dialog As Object = Field(tree, "parentDialog")
            Seen.Add(CType(dialog, FolderBrowserDialog).Description)
            dialog.GetType().GetField("selectedPath", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(dialog, reply)
            Click(f, If(reply Is Nothing, "Cancel", "OK"))
        Else
            Seen.Add(Controls(f).OfType(Of Label).First().Text)
            Controls(f).OfType(Of TextBox).First().Text = CStr(reply)
            Click(f, If(reply Is Nothing, "Cancel", "OK"))
        End If
    End Sub

    Sub New()
        Dim t As New Thread(AddressOf Loop_) With {.IsBackground = True}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
    End Sub
End Module
