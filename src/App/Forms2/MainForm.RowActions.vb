Imports ConfirmDialogs
Imports MessageDialogs
Imports System.ComponentModel
Imports System.Text
Imports NPOI.XSSF.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports App.Timing
Imports Maintenance
Imports Buttons
Imports HintTextBoxControls
Imports DraggableImage
Imports ResourceTable
Namespace App.Forms2
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the delete button. It asks for confirmation over the range between the two pickers,
    ''' then calls DeleteRange, which receives the two picker controls themselves rather than their
    ''' dates.
    ''' </summary>
    Private Sub ShowDeleteDialog(sender As Object, e As MouseEventArgs) Handles CrystalButton2.MouseClick
        ' The confirm text joins resource fragments around the start and end picker values, so it
        ' changes as the pickers change.
        Dim dialog As New ConfirmForm(CStr(GetResourceString(21392)) & CStr(GetDateTimePickerValue(GetStartDatePicker(Me))) & CStr(GetResourceString(21412)) & CStr(GetDateTimePickerValue(GetEndDatePicker(Me))) & CStr(GetResourceString(21422)), CStr(GetResourceString(10880)))
        ' Any result other than OK, such as closing the confirm form, skips the delete and shows
        ' no message at all.
        If ShowFormDialog(dialog) = DialogResult.OK Then
            ' DeleteRange runs only after the user confirms, and its result chooses which message
            ' is shown.
            If DeleteRange(GetStartDatePicker(Me), GetEndDatePicker(Me)) Then
                ' Both outcome dialogs share the title resource 3438, as does every message dialog
                ' in this file. Only the body resource tells success from failure.
                Dim info As New MessageDialog(CStr(GetResourceString(21364)), CStr(GetResourceString(3438)))
                ShowFormDialog(info)
            Else
                Dim info As New MessageDialog(CStr(GetResourceString(21378)), CStr(GetResourceString(3438)))
                ShowFormDialog(info)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter in the hint text box runs the same search as the search image. Every other key passes
    ''' through to the control unchanged.
    ''' </summary>
    Private Sub HandleEnterKey(sender As Object, e As KeyPressEventArgs) Handles TextBoxControl.KeyPress
        ' ControlChars.Cr is the carriage return sent by Enter. The key is marked handled so the
        ' control does not process it further.
        If GetKeyChar(e) = ControlChars.Cr Then
            SetKeyHandled(e, True)
            InvokeSearchByKeyword(Me)
        End If
    End Sub

    ''' <summary>
    ''' A mouse click on the search image. It shares SearchByKeyword with the Enter path, so both
    ''' build an identical filter from the same inputs.
    ''' </summary>
    Private Sub HandleSearchClick(sender As Object, e As MouseEventArgs) Handles PngButton.MouseClick
        InvokeSearchByKeyword(Me)
    End Sub

    ''' <summary>
    ''' Builds _filterText and starts the background load. HandleDoWork reads the field on the
    ''' worker thread and passes it to GetPagedTable, and LoadProductPage reuses it, so later paging
    ''' keeps the keyword. HandleQueryClick builds a filter from the dates alone.
    ''' </summary>
    Private Sub SearchByKeyword()
        ' An empty keyword starts nothing and leaves the previous state untouched.
        If CStr(GetDisplayedText(GetCustomTextBox(Me))) <> "" Then
            ' These are replaced before the busy check, so they change even when no new run
            ' starts.
            _filterText = ""
            ' Reset together with the filter, as HandleQueryClick and LoadProductPage also do, so
            ' a new search starts from zero.
            _elapsedTicks = 0
            ' The query text joins the keyword and both dates, each date formatted with the same
            ' resource format string.
            _filterText = CStr(GetResourceString(21036)) & CStr(GetDisplayedText(GetCustomTextBox(Me))) & CStr(GetResourceString(21538)) & CStr(FormatValue(GetDateTimePickerValue(GetStartDatePicker(Me)), GetResourceString(12484))) & CStr(GetResourceString(14628)) & CStr(FormatValue(GetDateTimePickerValue(GetEndDatePicker(Me)), GetResourceString(12484))) & CStr(GetResourceString(14646))
            ' Both flags are set on every call, before the worker is started.
            SetWorkerReportsProgress(GetBackgroundWorker(Me), True)
            SetWorkerSupportsCancellation(GetBackgroundWorker(Me), True)
            ' A second request while the worker is busy is dropped rather than queued.
            If Not IsWorkerBusy(GetBackgroundWorker(Me)) Then
                ' HandleWorkCompleted hides the bar again after FitLastRow. That call sits outside
                ' its Try, so the bar is hidden even when button setup fails.
                MyProgress1.Visible = True
                ' RunWorkerAsync raises DoWork on a pool thread. HandleDoWork reads _filterText
                ' there, so the field must hold its final value before this call.
                RunWorker(GetBackgroundWorker(Me))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the current row's product URL from the context menu, but only when the licence check
    ''' passes. An unreadable or empty cell ends the handler without any dialog.
    ''' </summary>
    Private Sub OpenProductUrl(sender As Object, e As EventArgs) Handles OpenProductMenuItem.Click
        ' Starts empty, so any failure in the Try below leaves nothing to open.
        Dim url As String = ""
        ' The row index is held as Long but narrowed with CInt when the row is fetched.
        Dim rowIndex As Long = GetCellRowIndex(GetCurrentCell(DataGridView1))
        ' With no current cell, GetCellRowIndex gives -1 and Rows(-1) throws. The catch then
        ' leaves url empty. Example: on an empty grid, rowIndex is -1 and nothing opens.
        Try
            ' Column 10 holds the product URL. Any failure while reading it is swallowed and
            ' leaves url empty, so the handler then does nothing.
            url = CStr(GetCellValue(GetCellAt(GetCells(GetRowAt(GetRows(DataGridView1), CInt(rowIndex))), 10)))
        Catch ex As Exception
        End Try
        ' A cell holding Nothing gives a Nothing string from CStr, and VB compares that equal to
        ' "", so empty and null cells are both skipped.
        If url <> "" Then
            ' The licence check needs both conditions: the description must match the resource
            ' string, and EndTime must compare later than LastRunTime. VB's And evaluates both
            ' sides, so EndTime is read even when the description does not match.
            If CType(SetupHelpers.Telemetry, TimeRecord).Description = CStr(GetResourceString(21124)) And CompareDates(CType(SetupHelpers.Telemetry, TimeRecord).EndTime, SetupHelpers.LastRunTime) > 0 Then
                ' Reached only when both licence conditions hold. A launch failure appends the
                ' exception message to resource 21160 instead of letting the error escape.
                Try
                    StartProcess(url)
                Catch ex As Exception
                    Dim info As New MessageDialog(CStr(GetResourceString(21160)) & CStr(GetExceptionText(ex)), CStr(GetResourceString(3438)))
                    ShowFormDialog(info)
                End Try
            Else
                ' The same expiry message appears whichever of the two conditions failed, so the
                ' user cannot tell them apart.
                Dim info As New MessageDialog(CStr(GetResourceString(21134)), CStr(GetResourceString(3438)))
                ShowFormDialog(info)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same body as OpenProductUrl, taking mouse arguments instead. Keep the two in step.
    ''' </summary>
    Private Sub OpenProductUrlOnDoubleClick(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Dim url As String = ""
        ' Uses the current cell, not the cell under the pointer, because the mouse arguments are
        ' never read. A double-click therefore acts on whatever row holds focus.
        Dim rowIndex As Long = GetCellRowIndex(GetCurrentCell(DataGridView1))
        Try
            url = CStr(GetCellValue(GetCellAt(GetCells(GetRowAt(GetRows(DataGridView1), CInt(rowIndex))), 10)))
        Catch ex As Exception
        End Try
        ' An empty or unreadable URL cell makes the double-click do nothing, exactly as in the
        ' menu handler.
        If url <> "" Then
            ' Same licence check as OpenProductUrl. Change the two together.
            If CType(SetupHelpers.Telemetry, TimeRecord).Description = CStr(GetResourceString(21124)) And CompareDates(CType(SetupHelpers.Telemetry, TimeRecord).EndTime, SetupHelpers.LastRunTime) > 0 Then
                Try
                    StartProcess(url)
                Catch ex As Exception
                    Dim info As New MessageDialog(CStr(GetResourceString(21160)) & CStr(GetExceptionText(ex)), CStr(GetResourceString(3438)))
                    ShowFormDialog(info)
                End Try
            Else
                Dim info As New MessageDialog(CStr(GetResourceString(21134)), CStr(GetResourceString(3438)))
                ShowFormDialog(info)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The shared helpers below take Object and cast with DirectCast. A wrong type throws
    ''' InvalidCastException. Nothing passes the cast, but the member access then throws
    ''' NullReferenceException; GetCellRowIndex instead gives -1 for Nothing (no current cell).
    ''' </summary>
    Friend Shared Sub AddFormClosingHandler(e As Object, o As Object)
        ' The handler must already be a FormClosingEventHandler. DirectCast does not convert a
        ' plain EventHandler or any other delegate type.
        AddHandler DirectCast(e, Form).FormClosing, DirectCast(o, FormClosingEventHandler)
    End Sub

    Friend Shared Sub AddLoadHandler(e As Object, o As Object)
        ' Needs an EventHandler delegate. HandleFormLoad is the method this form's Load event
        ' runs.
        AddHandler DirectCast(e, Form).Load, DirectCast(o, EventHandler)
    End Sub

    Friend Shared Sub ClearState(e As Object)
        RegisterInstance(e)
    End Sub

    Friend Shared Sub RunInitializeComponent(e As Object)
        DirectCast(e, MainForm).InitializeComponent()
    End Sub

    Friend Shared Function GetTrackedCount(e As Object) As Integer
        ' Count includes entries whose targets have been collected. IsTargetAlive is what tells
        ' live entries from dead ones.
        Return DirectCast(e, List(Of WeakReference)).Count
    End Function

    Friend Shared Function GetTrackedCapacity(e As Object) As Integer
        ' Capacity is never below Count and can exceed it after the list grows. RemoveTrackedRange
        ' lowers Count but leaves Capacity unchanged.
        Return DirectCast(e, List(Of WeakReference)).Capacity
    End Function

    Friend Shared Function IsTargetAlive(e As Object) As Boolean
        ' IsAlive reports only the moment of the call. The target may be collected right after it
        ' returns True.
        Return DirectCast(e, WeakReference).IsAlive
    End Function

    ''' <summary>
    ''' Throws if index or count is negative or the range runs past Count.
    ''' </summary>
    Friend Shared Sub RemoveTrackedRange(e As Object, o As Integer, count As Integer)
        DirectCast(e, List(Of WeakReference)).RemoveRange(o, count)
    End Sub

    ''' <summary>
    ''' Setting Capacity below Count throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend Shared Sub SetTrackedCapacity(e As Object, o As Integer)
        DirectCast(e, List(Of WeakReference)).Capacity = o
    End Sub

    ''' <summary>
    ''' Returns the same reference it was given. Nothing is copied.
    ''' </summary>
    Friend Shared Function GetValueCopy(e As Object) As Object
        Return e
    End Function

    ''' <summary>
    ''' Monitor.Exit throws SynchronizationLockException if the calling thread does not hold the
    ''' lock on this object.
    ''' </summary>
    Friend Shared Sub ExitMonitor(e As Object)
        System.Threading.Monitor.Exit(e)
    End Sub

    Friend Shared Sub DisposeObject(e As Object)
        DirectCast(e, IDisposable).Dispose()
    End Sub

    ''' <summary>
    ''' Passing True releases managed resources as well as unmanaged ones.
    ''' </summary>
    Friend Shared Sub DisposeForm(e As Object, o As Boolean)
        ' Dispose(Boolean) is protected on Form. It is reachable here because this shared member
        ' belongs to MainForm and the reference is typed as MainForm.
        DirectCast(e, MainForm).Dispose(o)
    End Sub

    ''' <summary>
    ''' In the setters below, a Nothing argument passes the cast and clears the field.
    ''' </summary>
    Friend Shared Sub SetBackgroundWorker(e As Object, o As Object)
        ' BackgroundWorker1 is WithEvents, because it carries Handles clauses. Assigning a new
        ' worker moves HandleDoWork and HandleWorkCompleted onto it and detaches them from the old
        ' one.
        DirectCast(e, MainForm).BackgroundWorker1 = DirectCast(o, BackgroundWorker)
    End Sub

    Friend Shared Sub SetDeleteMenuItem(e As Object, o As Object)
        DirectCast(e, MainForm).DeleteMenuItem = DirectCast(o, ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetContextMenuStrip(e As Object, o As Object)
        DirectCast(e, MainForm).ContextMenuStrip1 = DirectCast(o, ContextMenuStrip)
    End Sub

    Friend Shared Sub SetOpenProductMenuItem(e As Object, o As Object)
        ' Assigning a new item moves the OpenProductUrl click handler to it, since the field is
        ' WithEvents.
        DirectCast(e, MainForm).OpenProductMenuItem = DirectCast(o, ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetProgressBar(e As Object, o As Object)
        DirectCast(e, MainForm).MyProgress1 = DirectCast(o, ProgressControls.ProgressControl)
    End Sub

    Friend Shared Sub SetDataGridView(e As Object, o As Object)
        ' The grid carries the handlers for RowsAdded, RowsRemoved, SelectionChanged and
        ' MouseDoubleClick. A new grid takes them all over on assignment.
        DirectCast(e, MainForm).DataGridView1 = DirectCast(o, DataGridView)
    End Sub

    Friend Shared Sub SetPanel3(e As Object, o As Object)
        DirectCast(e, MainForm).Panel3 = DirectCast(o, PanelControls.PanelControl)
    End Sub

    Friend Shared Sub SetSplitter2(e As Object, o As Object)
        DirectCast(e, MainForm).Splitter2 = DirectCast(o, Splitter)
    End Sub

    Friend Shared Sub SetToolTip1(e As Object, o As Object)
        DirectCast(e, MainForm).ToolTip1 = DirectCast(o, ToolTip)
    End Sub

    Friend Shared Sub SetPngButton(e As Object, o As Object)
        ' The search image's MouseClick handler follows the new control on assignment.
        DirectCast(e, MainForm).PngButton = DirectCast(o, DraggableImageControl)
    End Sub

    Friend Shared Sub SetLabel9(e As Object, o As Object)
        ' Label9 is the footer label. It shows the page total and is read back by one of
        ' LoadProductPage's modes.
        DirectCast(e, MainForm).Label9 = DirectCast(o, Label)
    End Sub

    Friend Shared Sub SetPanel2(e As Object, o As Object)
        DirectCast(e, MainForm).Panel2 = DirectCast(o, PanelControls.PanelControl)
    End Sub

    Friend Shared Sub SetLabel8(e As Object, o As Object)
        DirectCast(e, MainForm).Label8 = DirectCast(o, Label)
    End Sub

    Friend Shared Sub SetButton3(e As Object, o As Object)
        ' Button3 runs HandleNextPageClick. LoadProductPage disables it on the last page.
        DirectCast(e, MainForm).Button3 = DirectCast(o, Button)
    End Sub

    Friend Shared Sub SetButton2(e As Object, o As Object)
        ' Button2 runs HandleGoToPageClick, which takes the page number as typed in TextBox1.
        DirectCast(e, MainForm).Button2 = DirectCast(o, Button)
    End Sub

    Friend Shared Sub SetTextBox1(e As Object, o As Object)
        ' TextBox1 holds the current page number. LoadProductPage parses it with CInt, so
        ' non-numeric text throws inside its Try and the page stays as it was.
        DirectCast(e, MainForm).TextBox1 = DirectCast(o, TextBox)
    End Sub

    Friend Shared Sub SetButton1(e As Object, o As Object)
        ' Button1 runs HandlePreviousPageClick. LoadProductPage disables it on page 1.
        DirectCast(e, MainForm).Button1 = DirectCast(o, Button)
    End Sub

    Friend Shared Sub SetDateTimePicker1(e As Object, o As Object)
        ' DateTimePicker1 is the start of every date range used for filters and deletes.
        DirectCast(e, MainForm).DateTimePicker1 = DirectCast(o, DateTimePicker)
    End Sub

    Friend Shared Sub SetLabel1(e As Object, o As Object)
        DirectCast(e, MainForm).Label1 = DirectCast(o, Label)
    End Sub

    Friend Shared Sub SetTextBoxControl(e As Object, o As Object)
        ' The hint text box's KeyPress handler moves with the field, so Enter keeps searching.
        DirectCast(e, MainForm).TextBoxControl = DirectCast(o, HintTextBox)
    End Sub

    Friend Shared Sub SetCrystalButton2(e As Object, o As Object)
        ' CrystalButton2 runs ShowDeleteDialog.
        DirectCast(e, MainForm).CrystalButton2 = DirectCast(o, CrystalButton)
    End Sub

    Friend Shared Sub SetCrystalButton1(e As Object, o As Object)
        ' CrystalButton1 runs HandleQueryClick, the date-only load.
        DirectCast(e, MainForm).CrystalButton1 = DirectCast(o, CrystalButton)
    End Sub

    Friend Shared Sub SetLabel2(e As Object, o As Object)
        DirectCast(e, MainForm).Label2 = DirectCast(o, Label)
    End Sub

    Friend Shared Sub SetDateTimePicker2(e As Object, o As Object)
        ' DateTimePicker2 is the end of every date range used for filters and deletes.
        DirectCast(e, MainForm).DateTimePicker2 = DirectCast(o, DateTimePicker)
    End Sub

    Friend Shared Sub SetSplitter1(e As Object, o As Object)
        DirectCast(e, MainForm).Splitter1 = DirectCast(o, Splitter)
    End Sub

    Friend Shared Sub SetPanel1(e As Object, o As Object)
        DirectCast(e, MainForm).Panel1 = DirectCast(o, PanelControls.PanelControl)
    End Sub

    Friend Shared Function GetContextMenuStrip(e As Object) As Object
        Return DirectCast(e, MainForm).ContextMenuStrip1
    End Function

    Friend Shared Sub SuspendControlLayout(e As Object)
        DirectCast(e, Control).SuspendLayout()
    End Sub

    Friend Shared Function GetDataGridView(e As Object) As Object
        Return DirectCast(e, MainForm).DataGridView1
    End Function

    Friend Shared Sub BeginInitialize(e As Object)
        DirectCast(e, ISupportInitialize).BeginInit()
    End Sub

    Friend Shared Function GetPanel3(e As Object) As Object
        Return DirectCast(e, MainForm).Panel3
    End Function

    Friend Shared Function GetPanel2(e As Object) As Object
        Return DirectCast(e, MainForm).Panel2
    End Function

    Friend Shared Function GetPanel1(e As Object) As Object
        Return DirectCast(e, MainForm).Panel1
    End Function

    Friend Shared Function GetDeleteMenuItem(e As Object) As Object
        Return DirectCast(e, MainForm).DeleteMenuItem
    End Function

    ''' <summary>
    ''' Strings are looked up by integer id, and the result is returned as Object. Callers wrap it
    ''' in CStr.
    ''' </summary>
    Friend Shared Function GetResourceString(e As Integer) As Object
        Return ResourceStrings.GetString(e)
    End Function

    Friend Shared Sub SetItemName(e As Object, o As Object)
        DirectCast(e, ToolStripItem).Name = CStr(o)
    End Sub

    Friend Shared Sub SetItemSize(e As Object, o As Size)
        DirectCast(e, ToolStripItem).Size = o
    End Sub

    Friend Shared Sub SetItemText(e As Object, o As Object)
        DirectCast(e, ToolStripItem).Text = CStr(o)
    End Sub

    Friend Shared Function GetToolStripItems(e As Object) As Object
        Return DirectCast(e, ToolStrip).Items
    End Function

    Friend Shared Function GetOpenProductMenuItem(e As Object) As Object
        Return DirectCast(e, MainForm).OpenProductMenuItem
    End Function

    Friend Shared Sub AddToolStripItems(e As Object, o As Object)
        ' The argument must be a ToolStripItem array. An array of another element type fails the
        ' cast even when every element is a ToolStripItem.
        DirectCast(e, ToolStripItemCollection).AddRange(DirectCast(o, ToolStripItem()))
    End Sub

    Friend Shared Sub SetControlName(e As Object, o As Object)
        DirectCast(e, Control).Name = CStr(o)
    End Sub

    Friend Shared Sub SetControlSize(e As Object, o As Size)
        DirectCast(e, Control).Size = o
    End Sub

    Friend Shared Function GetProgressBar(e As Object) As Object
        Return DirectCast(e, MainForm).MyProgress1
    End Function

    Friend Shared Function GetResourceObject(e As Object, o As Object) As Object
        ' GetObject returns Nothing for an unknown name. Passed on to SetBackgroundImage, that
        ' clears the image.
        Return DirectCast(e, System.Resources.ResourceManager).GetObject(CStr(o))
    End Function

    Friend Shared Sub SetBackgroundImage(e As Object, o As Object)
        DirectCast(e, Control).BackgroundImage = DirectCast(o, Image)
    End Sub

    Friend Shared Sub SetLocation(e As Object, o As Point)
        DirectCast(e, Control).Location = o
    End Sub

    Friend Shared Sub SetProgressValue(e As Object, o As Long)
        DirectCast(e, ProgressControls.ProgressControl).SetValue(o)
    End Sub

    Friend Shared Sub SetProgressTitle(e As Object, o As Object)
        DirectCast(e, ProgressControls.ProgressControl).SetTitle(CStr(o))
    End Sub

    Friend Shared Sub SetProgressMessage(e As Object, o As Object)
        DirectCast(e, ProgressControls.ProgressControl).SetMessage(CStr(o))
    End Sub

    Friend Shared Sub SetTabIndex(e As Object, o As Integer)
        DirectCast(e, Control).TabIndex = o
    End Sub

    Friend Shared Sub SetVisible(e As Object, o As Boolean)
        DirectCast(e, Control).Visible = o
    End Sub

    Friend Shared Sub SetAllowUserToAddRows(e As Object, o As Boolean)
        DirectCast(e, DataGridView).AllowUserToAddRows = o
    End Sub

    Friend Shared Sub SetAllowUserToDeleteRows(e As Object, o As Boolean)
        DirectCast(e, DataGridView).AllowUserToDeleteRows = o
    End Sub

    Friend Shared Sub SetAllowUserToResizeRows(e As Object, o As Boolean)
        DirectCast(e, DataGridView).AllowUserToResizeRows = o
    End Sub

    ''' <summary>
    ''' Each component must be 0 to 255, or FromArgb throws ArgumentException. Alpha is always 255,
    ''' so CreateColor(255, 255, 255) gives opaque white.
    ''' </summary>
    Friend Shared Function CreateColor(e As Integer, o As Integer, blue As Integer) As Color
        Return Color.FromArgb(e, o, blue)
    End Function

    Friend Shared Sub SetCellStyleBackColor(e As Object, o As Color)
        DirectCast(e, DataGridViewCellStyle).BackColor = o
    End Sub

    Friend Shared Sub SetAlternatingRowsCellStyle(e As Object, o As Object)
        DirectCast(e, DataGridView).AlternatingRowsDefaultCellStyle = DirectCast(o, DataGridViewCellStyle)
    End Sub

    Friend Shared Sub SetAutoSizeColumnsMode(e As Object, o As DataGridViewAutoSizeColumnsMode)
        DirectCast(e, DataGridView).AutoSizeColumnsMode = o
    End Sub

    Friend Shared Function GetWhiteColor() As Color
        Return Color.White
    End Function

    Friend Shared Sub SetBackgroundColor(e As Object, o As Color)
        DirectCast(e, DataGridView).BackgroundColor = o
    End Sub

    Friend Shared Sub SetBorderStyle(e As Object, o As BorderStyle)
        DirectCast(e, DataGridView).BorderStyle = o
    End Sub

    Friend Shared Sub SetCellBorderStyle(e As Object, o As DataGridViewCellBorderStyle)
        DirectCast(e, DataGridView).CellBorderStyle = o
    End Sub

    Friend Shared Sub SetClipboardCopyMode(e As Object, o As DataGridViewClipboardCopyMode)
        DirectCast(e, DataGridView).ClipboardCopyMode = o
    End Sub

    Friend Shared Sub SetColumnHeadersBorderStyle(e As Object, o As DataGridViewHeaderBorderStyle)
        DirectCast(e, DataGridView).ColumnHeadersBorderStyle = o
    End Sub

    Friend Shared Sub RegisterInstance(ByVal o As Object)
    End Sub

    Friend Shared Function GetSearchButtonImage() As Image
        Return DirectCast(Global.Resources.ImageResources.ResourceManager.GetObject("", Nothing), Image)
    End Function

    Friend Shared Function GetAppHost() As Object
        ' My.Forms is the project's default-instance collection. GetMainHostForm reads its
        ' AppShell property, which creates that default instance on first access if none exists
        ' yet.
        Return My.Forms
    End Function

    Friend Shared Function GetMainHostForm(e As Object) As Object
        Return DirectCast(e, My.MyProject.MyForms).AppShell
    End Function

    Friend Shared Sub InvokeInitialLoad(e As Object)
        ' Builds the 11 header columns named 0 to 10. HandleFormLoad calls this first, before it
        ' measures header and row heights and adds the filler row.
        DirectCast(e, MainForm).PopulateHeaders()
    End Sub

    Friend Shared Sub InvokeLoadProductPage(e As Object, o As Object)
        ' All three paging buttons come through here. The mode string picks the page inside
        ' LoadProductPage.
        DirectCast(e, MainForm).LoadProductPage(CStr(o))
    End Sub

    Friend Shared Sub InvokeFitLastRow(e As Object)
        ' Called by HandleWorkCompleted after the new rows are bound, so the filler row is sized
        ' against the current row count.
        DirectCast(e, MainForm).FitLastRow()
    End Sub

    Friend Shared Sub InvokeSearchByKeyword(e As Object)
        DirectCast(e, MainForm).SearchByKeyword()
    End Sub

    ''' <summary>
    ''' Before any data is bound the grid holds only the read-only filler row, as tall as the grid
    ''' below the header.
    ''' </summary>
    Friend Shared Sub ApplyRowLayout(e As Object)
        With DirectCast(e, MainForm)
            ' Adding a row to an unbound grid needs at least one column. PopulateHeaders has
            ' already run by this point in HandleFormLoad, so the add succeeds.
            .DataGridView1.Rows.Add()
            ' Uses the _headerHeight that HandleFormLoad captured just before this call. Example:
            ' a grid 300 high with a 25-pixel header gives a filler of 275.
            .DataGridView1.Rows(0).Height = .DataGridView1.Height - ._headerHeight
            .DataGridView1.Rows(0).ReadOnly = True
        End With
    End Sub

    Friend Shared Function DeleteRange(e As Object, o As Object) As Boolean
        ' Forwards both picker controls to RemoveRecord. ShowDeleteDialog uses the Boolean result
        ' only to choose its message.
        Return Global.Database.OleDbDataHelper.RemoveRecord(e, o)
    End Function

    Friend Shared Function GetDisplayedText(e As Object) As Object
        Return DirectCast(e, HintTextBox).GetDisplayedText()
    End Function

    Friend Shared Function InvokeOnControl(e As Object, o As Object, args As Object) As Object
        ' Control.Invoke runs the delegate on the control's thread and blocks the caller until it
        ' returns. HandleDoWork passes {table, EventArgs.Empty}, so OnDataSourceEvent receives the
        ' DataTable as its sender.
        Return DirectCast(e, Control).Invoke(DirectCast(o, [Delegate]), DirectCast(args, Object()))
    End Function

    Friend Shared Function LateGetMember(e As Object, o As Type, name As String, args As Object(), names As String(), typeArgs As Type(), copyBack As Boolean()) As Object
        ' LateGet resolves the member by name at run time. FitLastRow calls it on the grid's
        ' DataSource. An unknown name throws MissingMemberException, which FitLastRow's Try
        ' swallows.
        Return Global.Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(e, o, name, args, names, typeArgs, copyBack)
    End Function

    Friend Shared Sub LateCallMember(e As Object, o As Type, name As String, args As Object(), names As String(), typeArgs As Type(), copyBack As Boolean(), ignoreReturn As Boolean)
        ' The call result is discarded because ignoreReturn is passed as True.
        Global.Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateCall(e, o, name, args, names, typeArgs, copyBack, ignoreReturn)
    End Sub

    Friend Shared Function ShowFormDialog(e As Object) As DialogResult
        ' ShowDialog is modal and returns only after the dialog closes. That keeps the confirm,
        ' success and error messages strictly one after another.
        Return DirectCast(e, Form).ShowDialog()
    End Function

    Friend Shared Function GetStartDatePicker(e As Object) As Object
        Return DirectCast(e, MainForm).DateTimePicker1
    End Function

    Friend Shared Function GetEndDatePicker(e As Object) As Object
        Return DirectCast(e, MainForm).DateTimePicker2
    End Function

    Friend Shared Function GetInputTextBox(e As Object) As Object
        Return DirectCast(e, MainForm).TextBox1
    End Function

    Friend Shared Function GetFooterLabel(e As Object) As Object
        ' The footer total written by LoadProductPage and HandleWorkCompleted.
        Return DirectCast(e, MainForm).Label9
    End Function

    Friend Shared Function GetFirstButton(e As Object) As Object
        Return DirectCast(e, MainForm).Button1
    End Function

    Friend Shared Function GetSecondButton(e As Object) As Object
        Return DirectCast(e, MainForm).Button2
    End Function

    Friend Shared Function GetThirdButton(e As Object) As Object
        Return DirectCast(e, MainForm).Button3
    End Function

    Friend Shared Function GetBackgroundWorker(e As Object) As Object
        Return DirectCast(e, MainForm).BackgroundWorker1
    End Function

    Friend Shared Function GetCustomTextBox(e As Object) As Object
        Return DirectCast(e, MainForm).TextBoxControl
    End Function

    Friend Shared Sub SetControlEnabled(e As Object, o As Boolean)
        DirectCast(e, Control).Enabled = o
    End Sub

    Friend Shared Function GetControlHeight(e As Object) As Integer
        ' FitLastRow treats this height as the space to fill below the header.
        Return DirectCast(e, Control).Height
    End Function

    Friend Shared Function GetTextBoxText(e As Object) As String
        Return DirectCast(e, TextBox).Text
    End Function

    Friend Shared Sub SetTextBoxText(e As Object, o As Object)
        DirectCast(e, TextBox).Text = CStr(o)
    End Sub

    Friend Shared Function GetLabelText(e As Object) As String
        Return DirectCast(e, Label).Text
    End Function

    Friend Shared Sub SetLabelText(e As Object, o As Object)
        DirectCast(e, Label).Text = CStr(o)
    End Sub

    Friend Shared Function GetDateTimePickerValue(e As Object) As Date
        Return DirectCast(e, DateTimePicker).Value
    End Function

    Friend Shared Sub SetPickerValue(e As Object, o As Date)
        DirectCast(e, DateTimePicker).Value = o
    End Sub

    Friend Shared Function GetColumns(e As Object) As Object
        Return DirectCast(e, DataGridView).Columns
    End Function

    Friend Shared Sub ClearColumns(e As Object)
        ' Clear removes every column, including those generated from an earlier data source, so
        ' rebinding never keeps stale columns.
        DirectCast(e, DataGridViewColumnCollection).Clear()
    End Sub

    Friend Shared Sub AddColumn(e As Object, o As Object, header As Object)
        ' Add(name, header) creates a text-box column with the given name and header text.
        DirectCast(e, DataGridViewColumnCollection).Add(CStr(o), CStr(header))
    End Sub

    Friend Shared Function GetRows(e As Object) As Object
        Return DirectCast(e, DataGridView).Rows
    End Function

    Friend Shared Function GetRowCount(e As Object) As Integer
        ' Counts every grid row, the filler included. That is why the renumbering loops stop at
        ' Count - 2.
        Return DirectCast(e, DataGridViewRowCollection).Count
    End Function

    Friend Shared Function GetRowAt(e As Object, o As Integer) As Object
        Return DirectCast(e, DataGridViewRowCollection)(o)
    End Function

    Friend Shared Function GetGridRowCount(e As Object) As Integer
        ' Matches Rows.Count. FitLastRow uses this form, while the renumbering handlers use
        ' GetRowCount.
        Return DirectCast(e, DataGridView).RowCount
    End Function

    Friend Shared Function GetRowTemplate(e As Object) As Object
        Return DirectCast(e, DataGridView).RowTemplate
    End Function

    Friend Shared Function GetColumnHeadersHeight(e As Object) As Integer
        Return DirectCast(e, DataGridView).ColumnHeadersHeight
    End Function

    Friend Shared Function GetRowHeight(e As Object) As Integer
        ' The template row's height is taken as the height of every data row when FitLastRow sums
        ' the used space.
        Return DirectCast(e, DataGridViewRow).Height
    End Function

    Friend Shared Sub SetRowHeight(e As Object, o As Integer)
        ' A height below the row's MinimumHeight throws ArgumentOutOfRangeException, which
        ' FitLastRow's Try catches. The filler then keeps its old size.
        DirectCast(e, DataGridViewRow).Height = o
    End Sub

    Friend Shared Sub SetRowReadOnly(e As Object, o As Boolean)
        DirectCast(e, DataGridViewRow).ReadOnly = o
    End Sub

    Friend Shared Function GetHeaderCell(e As Object) As Object
        Return DirectCast(e, DataGridViewRow).HeaderCell
    End Function

    Friend Shared Function GetCells(e As Object) As Object
        Return DirectCast(e, DataGridViewRow).Cells
    End Function

    Friend Shared Function GetCellAt(e As Object, o As Integer) As Object
        Return DirectCast(e, DataGridViewCellCollection)(o)
    End Function

    Friend Shared Function GetCellValue(e As Object) As Object
        Return DirectCast(e, DataGridViewCell).Value
    End Function

    Friend Shared Sub SetCellValue(e As Object, o As Object)
        DirectCast(e, DataGridViewCell).Value = o
    End Sub

    Friend Shared Function GetCurrentCell(e As Object) As Object
        Return DirectCast(e, DataGridView).CurrentCell
    End Function

    Friend Shared Function GetCellRowIndex(e As Object) As Integer
        Return If(e Is Nothing, -1, DirectCast(e, DataGridViewCell).RowIndex)
    End Function

    Friend Shared Function GetSelectedRows(e As Object) As Object
        Return DirectCast(e, DataGridView).SelectedRows
    End Function

    Friend Shared Function GetSelectedRowAt(e As Object, o As Integer) As Object
        ' Index 0 on an empty selection throws ArgumentOutOfRangeException. HandleSelectionChanged
        ' relies on its catch for that case.
        Return DirectCast(e, DataGridViewSelectedRowCollection)(o)
    End Function

    Friend Shared Function GetBandIndex(e As Object) As Integer
        Return DirectCast(e, DataGridViewBand).Index
    End Function

    Friend Shared Sub ClearGridSelection(e As Object)
        DirectCast(e, DataGridView).ClearSelection()
    End Sub

    Friend Shared Function GetGridDataSource(e As Object) As Object
        Return DirectCast(e, DataGridView).DataSource
    End Function

    Friend Shared Sub SetGridDataSource(e As Object, o As Object)
        ' Assigning a DataTable, or its DefaultView as LoadProductPage does, generates columns
        ' while AutoGenerateColumns is True, which is its default. Nothing unbinds the grid.
        DirectCast(e, DataGridView).DataSource = o
    End Sub

    Friend Shared Function GetTableRows(e As Object) As Object
        Return DirectCast(e, DataTable).Rows
    End Function

    Friend Shared Function GetDataRowCount(e As Object) As Integer
        Return DirectCast(e, DataRowCollection).Count
    End Function

    Friend Shared Function GetDefaultView(e As Object) As Object
        ' DefaultView is a DataView over the same table. Sorting in the grid changes the view, not
        ' the table's row order.
        Return DirectCast(e, DataTable).DefaultView
    End Function

    Friend Shared Sub SetWorkerReportsProgress(e As Object, o As Boolean)
        DirectCast(e, BackgroundWorker).WorkerReportsProgress = o
    End Sub

    Friend Shared Sub SetWorkerSupportsCancellation(e As Object, o As Boolean)
        DirectCast(e, BackgroundWorker).WorkerSupportsCancellation = o
    End Sub

    Friend Shared Function IsWorkerBusy(e As Object) As Boolean
        Return DirectCast(e, BackgroundWorker).IsBusy
    End Function

    Friend Shared Sub RunWorker(e As Object)
        ' RunWorkerAsync throws InvalidOperationException while the worker is busy. For that
        ' reason both callers check IsWorkerBusy first.
        DirectCast(e, BackgroundWorker).RunWorkerAsync()
    End Sub

    Friend Shared Function GetKeyChar(e As Object) As Char
        Return DirectCast(e, KeyPressEventArgs).KeyChar
    End Function

    Friend Shared Sub SetKeyHandled(e As Object, o As Boolean)
        DirectCast(e, KeyPressEventArgs).Handled = o
    End Sub

    Friend Shared Function FormatValue(e As Object, o As Object) As String
        ' Format with a user-defined pattern. Its output feeds the query filters and, after CDate,
        ' the picker values set in HandleFormLoad.
        Return Format(e, CStr(o))
    End Function

    Friend Shared Function ToDateValue(e As Object) As Date
        ' CDate parses text using the current culture and throws InvalidCastException for text it
        ' cannot read. Strings built by Format must therefore parse back under that same culture.
        Return CDate(e)
    End Function

    Friend Shared Function ToStringValue(e As Object) As String
        Return CStr(e)
    End Function

    Friend Shared Function ConcatStrings(e As Object, o As Object) As String
        Return CStr(e) & CStr(o)
    End Function

    Friend Shared Function ConcatAll(e As String()) As String
        Return String.Concat(e)
    End Function

    Friend Shared Function IntToString(e As Integer) As String
        Return e.ToString()
    End Function

    Friend Shared Function ToInt32Value(e As Object) As Integer
        Return CInt(e)
    End Function

    Friend Shared Function ParseInt(e As Object) As Integer
        ' CInt rounds halves to even and throws InvalidCastException for non-numeric text such as
        ' an empty page box. Example: "2.5" gives 2 and "3.5" gives 4.
        Return CInt(e)
    End Function

    Friend Shared Function CompareStrings(e As Object, o As Object, ignoreCase As Boolean) As Integer
        ' Returns 0 for equal strings. With ignoreCase False the comparison is binary, and Nothing
        ' compares equal to "".
        Return Global.Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(e), CStr(o), ignoreCase)
    End Function

    Friend Shared Function CompareDates(e As Date, o As Date) As Integer
        ' Positive only when the first date is later. An EndTime equal to LastRunTime gives 0 and
        ' fails the licence test.
        Return Date.Compare(e, o)
    End Function

    Friend Shared Sub StartProcess(e As Object)
        ' Hands the text to Process.Start. Any failure throws back to the URL handlers, which show
        ' it in a message dialog.
        Process.Start(CStr(e))
    End Sub

    Friend Shared Function GetExceptionText(e As Object) As String
        ' Only the message text is shown. The exception type and stack are dropped.
        Return DirectCast(e, Exception).Message
    End Function

End Class
End Namespace
