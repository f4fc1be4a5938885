Imports System.IO
Imports System.Reflection

''' <summary>What the tests share: a settings file of their own, clicks and key presses raised through the controls' own On* methods, and closing the modal dialogs a job shows.</summary>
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

    Public Sub Press(ByVal target As Control, ByVal key As Char)
        Raise(target, "OnKeyPress", New KeyPressEventArgs(key))
    End Sub

    ''' <summary>Runs the action; every form of type T that opens meanwhile is closed once it shows (forms open before are left), and they are returned.</summary>
    Public Function Closing(Of T As Form)(ByVal action As Action) As List(Of T)
        Dim seen As New List(Of T)
        Dim before As List(Of T) = Application.OpenForms.OfType(Of T)().ToList()
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each open As T In Application.OpenForms.OfType(Of T)().Except(before).ToList()
                                       If Not seen.Contains(open) Then seen.Add(open)
                                       open.Close()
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

End Module
