Imports System.IO
Imports System.Reflection

''' <summary>What the tests share: a settings file of their own, clicks and key presses raised through the controls' own On* methods, waiting for a page's worker, and closing or answering the modal dialogs a job shows.</summary>
Friend Module TestSupport

    ''' <summary>Points the program at a new, empty settings file in the temp folder.</summary>
    Public Function UseNewSettings() As String
        Maintenance.SetupHelpers.InstallPath = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ini")
        Return Maintenance.SetupHelpers.InstallPath
    End Function

    ''' <summary>Raises an event of a control the way a user's action does, through its protected On* method.</summary>
    Public Sub Raise(ByVal target As Object, ByVal method As String, ByVal args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, New Type() {args.GetType()}, Nothing).Invoke(target, New Object() {args})
    End Sub

    Public Sub Click(ByVal target As Control)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    Public Sub MouseClick(ByVal target As Control)
        Raise(target, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    Public Sub Press(ByVal target As Control, ByVal key As Char)
        Raise(target, "OnKeyPress", New KeyPressEventArgs(key))
    End Sub

    ''' <summary>Runs the action; every form of type T that opens meanwhile (forms open before are left) is closed once it shows, or given the answer instead, and they are returned.</summary>
    Public Function Closing(Of T As Form)(ByVal action As Action, Optional ByVal answer As Action(Of T) = Nothing) As List(Of T)
        Dim seen As New List(Of T)
        Dim before As List(Of T) = Application.OpenForms.OfType(Of T)().ToList()
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each open As T In Application.OpenForms.OfType(Of T)().Except(before).Except(seen).ToList()
                                       seen.Add(open)
                                       If answer Is Nothing Then open.Close() Else answer(open)
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Pumps messages until the page's worker has ended and its progress box is hidden (20 s at most).</summary>
    Public Sub WaitWhileBusy(ByVal worker As ComponentModel.BackgroundWorker, ByVal progress As Control)
        Dim until As Date = Now.AddSeconds(20)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While (worker.IsBusy OrElse progress.Visible) AndAlso Now < until
    End Sub

    ''' <summary>Double-clicks the grid and clicks each of its menu items, as a user acts on the current row; returns the message dialogs that showed.</summary>
    Public Function RowActions(ByVal grid As DataGridView, ByVal ParamArray items As ToolStripItem()) As List(Of MessageDialogs.MessageDialog)
        Return Closing(Of MessageDialogs.MessageDialog)(Sub()
                                                           Raise(grid, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                                                           For Each item As ToolStripItem In items
                                                               item.PerformClick()
                                                           Next
                                                       End Sub)
    End Function

    ''' <summary>True when every dialog is the expiry message: a hidden text, so empty, with no exception message after it.</summary>
    Public Function AllExpiry(ByVal dialogs As List(Of MessageDialogs.MessageDialog)) As Boolean
        Return dialogs.All(Function(d) d.Label1.Text = "")
    End Function

End Module
