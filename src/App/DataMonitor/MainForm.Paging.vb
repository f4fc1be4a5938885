Imports System.ComponentModel
Imports MySql.Data.MySqlClient

Namespace App.DataMonitor
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' The shell form is reached as the My.Forms default instance of AppShell, and the flag is
        ''' cleared on every close, whatever the close reason.
        ''' </summary>
        Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
            ' Clears the page's opened flag on the shell form so it can tell this screen has closed.
            CType(ReadOwnerForm(ReadMyForms()), MainWindow.AppShell).DataMonitorViewOpened = False
        End Sub

        ''' <summary>
        ''' The steps run in a fixed order: store setup, the twelve fixed columns, the two stored
        ''' heights, a first FitLastRow, and then the pickers. If a CDate below throws, all the grid
        ''' setup before it has already run.
        ''' </summary>
        Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            Dim startDate As DateTime
            ' This must run before any load, because RefreshData and the background fetch read
            ' _dbConnection.
            ConfigureStore(_dbConnection, Maintenance.SetupHelpers.MySqlSettings)
            InvokeConfigureGridHeaders(Me)
            ' Stores the header height and row height as they are before InvokeFitLastRow
            ' runs.
            _headerHeight = ReadColumnHeadersHeight(ReadGrid(Me))
            _rowHeight = ReadRowHeight(ReadRowTemplate(ReadGrid(Me)))
            InvokeFitLastRow(Me)
            ' The picker value is formatted and parsed back, so both pickers start from the same
            ' date. Only the text appended to it differs.
            startDate = CDate(Format(ReadPickerValue(ReadDateTimePicker1(Me)), CStr(LoadString(20684))))
            ' Each picker gets the same day, joined as text with its own resource suffix and
            ' parsed again by CDate. If the joined text is not a valid date, CDate throws out of
            ' Load.
            SetPickerValue(ReadDateTimePicker1(Me), CDate(startDate & CStr(LoadString(20708))))
            SetPickerValue(ReadDateTimePicker2(Me), CDate(startDate & CStr(LoadString(20730))))
        End Sub

        ''' <summary>
        ''' Columns.Add(name, header) creates a text box column for each key, and the header texts
        ''' come from the resource table by number.
        ''' </summary>
        Private Sub ConfigureGridHeaders()
            ' The data source is cleared so that the twelve columns added here, keyed "0" to "11",
            ' are the only ones in the grid.
            ClearColumns(ReadColumns(ReadGrid(Me)))
            SetGridDataSource(ReadGrid(Me), Nothing)
            AddColumn(ReadColumns(ReadGrid(Me)), CStr(0), LoadString(20550))
            AddColumn(ReadColumns(ReadGrid(Me)), CStr(1), LoadString(22842))
            AddColumn(ReadColumns(ReadGrid(Me)), CStr(2), LoadString(20776))
            AddColumn(ReadColumns(ReadGrid(Me)), CStr(3), LoadString(20788))
            AddColumn(ReadColumns(ReadGrid(Me)), CStr(4), LoadString(20800))
            AddColumn(ReadColumns(ReadGrid(Me)), CStr(5), LoadString(20812))
            AddColumn(ReadColumns(ReadGrid(Me)), CStr(6), LoadString(20820))
            AddColumn(ReadColumns(ReadGrid(Me)), CStr(7), LoadString(20832))
            AddColumn(ReadColumns(ReadGrid(Me)), CStr(8), LoadString(20842))
            AddColumn(ReadColumns(ReadGrid(Me)), CStr(9), LoadString(20854))
            AddColumn(ReadColumns(ReadGrid(Me)), CStr(10), LoadString(20866))
            AddColumn(ReadColumns(ReadGrid(Me)), CStr(11), LoadString(20878))
        End Sub

        ''' <summary>
        ''' Every add renumbers all headers from the top, not only the new rows. For example, with
        ''' four rows, rows 0 to 2 get 1, 2 and 3, and row 3 gets nothing from this loop.
        ''' </summary>
        Private Sub HandleRowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
            Dim col As New DataGridViewTextBoxColumn
            Dim lastRow As Integer
            Dim number As Integer
            ' Stops at count - 2, so the last row gets no number. With one row or none, the loop
            ' does not run.
            For i As Integer = 0 To ReadRowCount(ReadRows(ReadGrid(Me))) - 2
                number = i + 1
                SetCellValue(ReadHeaderCell(ReadRowAt(ReadRows(ReadGrid(Me)), i)), number.ToString())
            Next
        End Sub

        ''' <summary>
        ''' Runs the same loop after a removal, so the numbers close up. Removing the second of five
        ''' rows leaves four, numbered 1 to 3 with the last left out.
        ''' </summary>
        Private Sub HandleRowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
            Dim col As New DataGridViewTextBoxColumn
            Dim number As Integer
            For i As Integer = 0 To ReadRowCount(ReadRows(ReadGrid(Me))) - 2
                number = i + 1
                SetCellValue(ReadHeaderCell(ReadRowAt(ReadRows(ReadGrid(Me)), i)), number.ToString())
            Next
        End Sub

        ''' <summary>
        ''' Only the first entry of SelectedRows is checked against Rows.Count - 1. For example,
        ''' with six rows, selecting index 5 clears the whole selection, while selecting index 4
        ''' keeps it.
        ''' </summary>
        Private Sub HandleSelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.SelectionChanged
            Try
                ' With nothing selected, reading selected row 0 throws, and the empty Catch
                ' ignores it.
                Dim isLastRow As Boolean = ReadBandIndex(ReadSelectedRowAt(ReadSelectedRows(ReadGrid(Me)), 0)) = ReadRowCount(ReadRows(ReadGrid(Me))) - 1
                If isLastRow Then
                    ClearGridSelection(ReadGrid(Me))
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Header and row heights are read fresh from the grid on each call, not taken from
        ''' _headerHeight and _rowHeight saved at load. Every path that gets through the Try leaves
        ''' the last row read-only, so it cannot be edited.
        ''' </summary>
        Private Sub FitLastRow()
            Dim rowHeight, headerHeight, lastIndex As Integer
            headerHeight = ReadColumnHeadersHeight(ReadGrid(Me))
            rowHeight = ReadRowHeight(ReadRowTemplate(ReadGrid(Me)))
            Try
                ' The table is refreshed before lastIndex is read, so the fill math uses the row
                ' count it ends with. With no data source yet (at load) this throws into the Catch.
                CallByName(CallByName(ReadGridDataSource(ReadGrid(Me)), CStr(LoadString(20890)), CallType.Get), CStr(LoadString(8810)), CallType.Method, Nothing, Nothing, "")
                ' With no rows, lastIndex is -1 and the Else branch asks for row -2. The indexer
                ' throws, and the Catch leaves the grid as it was. Any failure of the late-bound
                ' calls above also lands there, and then no row is resized.
                lastIndex = ReadRowTotal(ReadGrid(Me)) - 1
                ' A single row fills all the space below the header. For example, height 400,
                ' header 30 and one row gives 370.
                Dim bFlag As Boolean = lastIndex = 0
                If bFlag Then
                    SetRowHeight(ReadRowAt(ReadRows(ReadGrid(Me)), lastIndex), ReadControlHeight(ReadGrid(Me)) - headerHeight - (ReadRowTotal(ReadGrid(Me)) - 1) * rowHeight)
                    SetRowReadOnly(ReadRowAt(ReadRows(ReadGrid(Me)), lastIndex), True)
                Else
                    ' The row before the last goes back to normal height and becomes editable,
                    ' because it may have been the filler row in an earlier pass.
                    SetRowReadOnly(ReadRowAt(ReadRows(ReadGrid(Me)), lastIndex - 1), False)
                    SetRowHeight(ReadRowAt(ReadRows(ReadGrid(Me)), lastIndex - 1), rowHeight)
                    ' If the normal rows overflow the view, the last row shrinks to 10 pixels.
                    ' Otherwise it takes the rest. For example, 400 - 30 - 4 * 22 gives 282 for
                    ' five rows.
                    bFlag = headerHeight + (ReadRowTotal(ReadGrid(Me)) - 1) * rowHeight > ReadControlHeight(ReadGrid(Me))
                    If bFlag Then
                        SetRowHeight(ReadRowAt(ReadRows(ReadGrid(Me)), lastIndex), 10)
                        SetRowReadOnly(ReadRowAt(ReadRows(ReadGrid(Me)), lastIndex), True)
                    Else
                        ' The space left here is never negative, because overflow was handled
                        ' above. With height 400, header 30 and rows of 22, seventeen rows still
                        ' fit: 30 + 16 * 22 is 382, so the last row gets 18. An eighteenth row
                        ' makes the sum 404 and takes the 10-pixel branch.
                        SetRowHeight(ReadRowAt(ReadRows(ReadGrid(Me)), lastIndex), ReadControlHeight(ReadGrid(Me)) - headerHeight - (ReadRowTotal(ReadGrid(Me)) - 1) * rowHeight)
                        SetRowReadOnly(ReadRowAt(ReadRows(ReadGrid(Me)), lastIndex), True)
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Called through the EventHandler delegate built in RunBackgroundFetch, so the fetched
        ''' table arrives in the sender slot and the body runs on the UI thread. Clearing the
        ''' columns first means none of the twelve fixed columns stay beside the table's.
        ''' </summary>
        Private Sub BindDataSource(ByVal table As DataTable, ByVal e As EventArgs)
            ClearColumns(ReadColumns(ReadGrid(Me)))
            SetGridDataSource(ReadGrid(Me), table)
        End Sub

        ''' <summary>
        ''' Sends the key that RefreshData matches to the text box page minus one.
        ''' </summary>
        Private Sub HandlePreviousPageClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
            InvokeRefreshData(Me, LoadString(20902))
        End Sub

        ''' <summary>
        ''' Loads one page on the UI thread with a page size of 1000, reusing the _filterText left
        ''' by the last query click. The store is opened here and closed again at the end, so each
        ''' page change holds it only for one fetch.
        ''' </summary>
        Public Sub RefreshData(ByVal action As String)
            Dim pageCount, recordCount As Integer
            Dim dt As DataTable
            Dim page, pageSize As Integer
            Dim command As String
            ' Before the handle exists, no control is touched and nothing is fetched.
            If Not HasHandle(Me) Then
                Return
            End If
            ' Stops when the panel is already ready. Loading continues only if OpenStore
            ' makes it ready.
            If ReadPanelReady(_dbConnection) Then
                Return
            End If
            If Not ReadPanelReady(_dbConnection) Then
                OpenStore(_dbConnection)
            End If
            If ReadPanelReady(_dbConnection) Then
                Try
                    _elapsedTicks = 0
                    recordCount = 0
                    page = 1
                    pageCount = 0
                    ' Any action that matches no branch below loads page 1.
                    pageSize = ToIntValue(1000)
                    command = action
                    If command = CStr(LoadString(20910)) Then
                        ' Previous and next work from the page in the text box. Last reads the
                        ' count label. Jump uses the typed page. If the text is not a number, CInt
                        ' throws, the empty Catch swallows it, and the grid and buttons stay as
                        ' they were.
                        page = CInt(ReadTextBoxText(ReadPageTextBox(Me))) + 1
                    ElseIf command = CStr(LoadString(20902)) Then
                        page = CInt(ReadTextBoxText(ReadPageTextBox(Me))) - 1
                    ElseIf command = CStr(LoadString(20922)) Then
                        ' Last uses the page count shown in the label, so it depends on an earlier
                        ' load having filled that label.
                        page = CInt(ReadLabelText(ReadPageCountLabel(Me)))
                    ElseIf command = CStr(LoadString(20932)) Then
                        page = CInt(ReadTextBoxText(ReadPageTextBox(Me)))
                    End If
                    ' pageCount and recordCount go in at 0, and pageCount is read afterwards for
                    ' the buttons and the label. The call blocks the UI thread until the query
                    ' returns.
                    dt = DataAccess.DatabaseHelper.FetchPagedTable(page, pageSize, pageCount, recordCount, _filterText, CType(GetStoreValue(_dbConnection), MySqlConnection))
                    ' No rows or one page disables all three buttons. The first page disables
                    ' Previous, and the last page disables Next.
                    If ReadDataRowCount(ReadTableRows(dt)) = 0 OrElse pageCount = 1 Then
                        SetButtonEnabled(ReadPreviousButton(Me), False)
                        SetButtonEnabled(ReadGoButton(Me), False)
                        SetButtonEnabled(ReadNextButton(Me), False)
                    ElseIf page = 1 Then
                        SetButtonEnabled(ReadPreviousButton(Me), False)
                        SetButtonEnabled(ReadGoButton(Me), True)
                        SetButtonEnabled(ReadNextButton(Me), True)
                    ElseIf page = pageCount Then
                        SetButtonEnabled(ReadPreviousButton(Me), True)
                        SetButtonEnabled(ReadGoButton(Me), True)
                        SetButtonEnabled(ReadNextButton(Me), False)
                    Else
                        ' For example, page 3 of 5 lands here and enables all three buttons, while
                        ' page 5 of 5 took the branch above with Next off.
                        SetButtonEnabled(ReadPreviousButton(Me), True)
                        SetButtonEnabled(ReadGoButton(Me), True)
                        SetButtonEnabled(ReadNextButton(Me), True)
                    End If
                    ' Old columns are removed so the grid builds them from the new view.
                    ClearColumns(ReadColumns(ReadGrid(Me)))
                    ' Binds the table's DefaultView here, while the background path binds the
                    ' DataTable itself.
                    SetGridDataSource(ReadGrid(Me), ReadDefaultView(dt))
                    ' Writing the page back makes the next Previous or Next count from the page
                    ' now shown.
                    SetTextBoxText(ReadPageTextBox(Me), page.ToString())
                    SetLabelText(ReadPageCountLabel(Me), pageCount.ToString())
                Catch ex As Exception
                End Try
                Try
                    ' This has its own Try, so it runs even when the load above failed.
                    CloseStore(_dbConnection)
                Catch ex As Exception
                End Try
            End If
        End Sub

        Private Sub HandleNextPageClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
            InvokeRefreshData(Me, LoadString(20910))
        End Sub

        Private Sub HandleGoToPageClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
            InvokeRefreshData(Me, LoadString(20932))
        End Sub

        ''' <summary>
        ''' Builds _filterText from the two picker dates and then starts the worker.
        ''' RunBackgroundFetch reads that field, so it is set before StartWorker.
        ''' </summary>
        Private Sub HandleQueryClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CrystalButton1.MouseClick
            Dim dialog As MessageDialogs.MessageDialog
            Dim startDate As DateTime
            Dim bFlag As Boolean
            bFlag = Not HasHandle(Me)
            If bFlag Then
                Return
            End If
            ' Returns whenever the store is already open, for example while a background fetch
            ' still holds it, which lasts until HandleWorkCompleted closes it.
            bFlag = ReadPanelReady(_dbConnection)
            If bFlag Then
                Return
            End If
            startDate = ReadPickerValue(ReadDateTimePicker1(Me))
            ' Rejects a start after the end, or an end more than 10 days after the start. If the
            ' end is exactly start + 10 days, it is accepted.
            bFlag = startDate.AddDays(10) < ReadPickerValue(ReadDateTimePicker2(Me)) Or ReadPickerValue(ReadDateTimePicker1(Me)) > ReadPickerValue(ReadDateTimePicker2(Me))
            ' Times count too. A start at 09:00 on the 1st with an end at 09:01 on the 11th is
            ' rejected, while an end at 09:00 on the 11th is kept.
            If bFlag Then
                ' The message uses two resource strings. After it closes, the method returns, so
                ' the filter text and the worker are left untouched.
                dialog = New MessageDialogs.MessageDialog(CStr(LoadString(20950)), CStr(LoadString(3438)))
                ShowFormDialog(dialog)
                Return
            End If
            _filterText = ""
            _elapsedTicks = 0
            ' The filter is five pieces joined: a resource prefix, the start date, a separator,
            ' the end date in the same format, and a suffix.
            _filterText = CStr(LoadString(22854)) & CStr(Format(ReadPickerValue(ReadDateTimePicker1(Me)), CStr(LoadString(12484)))) & CStr(LoadString(12730)) & CStr(Format(ReadPickerValue(ReadDateTimePicker2(Me)), CStr(LoadString(12484)))) & CStr(LoadString(21028))
            SetWorkerReportsProgress(ReadWorker(Me), True)
            SetWorkerSupportsCancellation(ReadWorker(Me), True)
            ' A click while the worker is busy only updates the filter text. The current run keeps
            ' going.
            bFlag = Not ReadWorkerIsBusy(ReadWorker(Me))
            If bFlag Then
                ' The indicator shown here is hidden again in HandleWorkCompleted.
                SetIndicatorVisible(ReadBusyIndicator(Me), True)
                StartWorker(ReadWorker(Me))
            End If
        End Sub

        ''' <summary>
        ''' Runs on the worker thread and always fetches page 1.
        ''' </summary>
        Private Sub RunBackgroundFetch(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles _worker.DoWork
            ' If the store still cannot be opened, the method returns without binding.
            ' HandleWorkCompleted still runs, using the page fields from before.
            Dim bFlag As Boolean
            bFlag = Not ReadPanelReady(_dbConnection)
            If bFlag Then
                OpenStore(_dbConnection)
            End If
            bFlag = ReadPanelReady(_dbConnection)
            If Not bFlag Then
                Return
            End If
            ' Page state goes into fields, not locals, because HandleWorkCompleted reads them on
            ' the UI thread once the worker ends.
            _recordCount = 0
            _currentPage = 1
            _pageCount = 0
            ' The Control.Invoke below blocks the worker thread until BindDataSource has returned
            ' on the UI thread. An exception from the fetch ends DoWork before anything is bound.
            _pageSize = ToIntValue(1000)
            ' The query runs on the worker thread. Only the binding goes through InvokeOnControl,
            ' which puts the grid change on the UI thread.
            InvokeOnControl(Me, New EventHandler(AddressOf BindDataSource), New Object() {DataAccess.DatabaseHelper.FetchPagedTable(_currentPage, _pageSize, _pageCount, _recordCount, _filterText, CType(GetStoreValue(_dbConnection), MySqlConnection)), EventArgs.Empty})
        End Sub

        ''' <summary>
        ''' Runs on the UI thread once the worker ends, also after a failed fetch. The store the
        ''' worker opened is closed here, so the next query or page click can open it again.
        ''' </summary>
        Private Sub HandleWorkCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles _worker.RunWorkerCompleted
            Try
                ' When RunBackgroundFetch has run to its end, _currentPage is 1. Any case the
                ' first button test lets through then takes the second branch: Previous off, Go
                ' and Next on.
                SetTextBoxText(ReadPageTextBox(Me), _currentPage.ToString())
                SetLabelText(ReadPageCountLabel(Me), _pageCount.ToString())
                ' Same button rules as RefreshData, judged by the grid's row count.
                If ReadRowCount(ReadRows(ReadGrid(Me))) = 0 OrElse _pageCount = 1 Then
                    SetButtonEnabled(ReadPreviousButton(Me), False)
                    SetButtonEnabled(ReadGoButton(Me), False)
                    SetButtonEnabled(ReadNextButton(Me), False)
                ElseIf _currentPage = 1 Then
                    SetButtonEnabled(ReadPreviousButton(Me), False)
                    SetButtonEnabled(ReadGoButton(Me), True)
                    SetButtonEnabled(ReadNextButton(Me), True)
                ElseIf _currentPage = _pageCount Then
                    SetButtonEnabled(ReadPreviousButton(Me), True)
                    SetButtonEnabled(ReadGoButton(Me), True)
                    SetButtonEnabled(ReadNextButton(Me), False)
                Else
                    SetButtonEnabled(ReadPreviousButton(Me), True)
                    SetButtonEnabled(ReadGoButton(Me), True)
                    SetButtonEnabled(ReadNextButton(Me), True)
                End If
            Catch ex As Exception
            End Try
            ' Resizes the filler row for the rows just bound. It runs outside the Try above, and
            ' RefreshData does not call it.
            InvokeFitLastRow(Me)
            SetIndicatorVisible(ReadBusyIndicator(Me), False)
            CloseStore(_dbConnection)
        End Sub

        ''' <summary>
        ''' The column headers, action keys, date formats and filter pieces in this file all come
        ''' from here by number, as Object, so callers convert with CStr where they need a String.
        ''' </summary>
        Friend Shared Function LoadString(e As Integer) As Object
            Return ResourceTable.ResourceStrings.jsj(e)
        End Function

        Friend Shared Function ReadMyForms() As Object
            Return My.Forms
        End Function

        ''' <summary>
        ''' Reading AppShell through My.Forms gives its default instance.
        ''' </summary>
        Friend Shared Function ReadOwnerForm(e As Object) As Object
            Return DirectCast(e, My.MyProject.MyForms).AppShell
        End Function

        ''' <summary>
        ''' The store is configured once at load. RefreshData and the worker then check IsOpen, open
        ''' it, fetch with the MySqlConnection that GetStoreValue returns, and close it again.
        ''' </summary>
        Friend Shared Sub ConfigureStore(e As Object, o As Object)
            DirectCast(e, AppSettings.SettingsStore).Configure(CStr(o))
        End Sub

        Friend Shared Function ReadPanelReady(e As Object) As Boolean
            Return DirectCast(e, AppSettings.SettingsStore).IsOpen()
        End Function

        Friend Shared Sub OpenStore(e As Object)
            DirectCast(e, AppSettings.SettingsStore).Open()
        End Sub

        Friend Shared Sub CloseStore(e As Object)
            DirectCast(e, AppSettings.SettingsStore).Close()
        End Sub

        Friend Shared Function GetStoreValue(e As Object) As Object
            Return DirectCast(e, AppSettings.SettingsStore).GetStoreValue()
        End Function

        ''' <summary>
        ''' False before the form's window is created, which the paging and query methods use as
        ''' their first guard.
        ''' </summary>
        Friend Shared Function HasHandle(e As Object) As Boolean
            Return DirectCast(e, Form).IsHandleCreated
        End Function

        ''' <summary>
        ''' These wrappers cast the Object to MainForm and call its instance method, so an argument
        ''' of another type throws InvalidCastException.
        ''' </summary>
        Friend Shared Sub InvokeConfigureGridHeaders(e As Object)
            DirectCast(e, MainForm).ConfigureGridHeaders()
        End Sub

        Friend Shared Sub InvokeFitLastRow(e As Object)
            DirectCast(e, MainForm).FitLastRow()
        End Sub

        Friend Shared Sub InvokeRefreshData(e As Object, o As Object)
            DirectCast(e, MainForm).RefreshData(CStr(o))
        End Sub

        ''' <summary>
        ''' Control.Invoke runs the delegate on the thread that owns the control's handle and waits
        ''' for it. The array must hold one item per delegate parameter, which is two for an
        ''' EventHandler.
        ''' </summary>
        Friend Shared Function InvokeOnControl(e As Object, o As Object, args As Object) As Object
            Return DirectCast(e, Control).Invoke(DirectCast(o, [Delegate]), DirectCast(args, Object()))
        End Function

        ''' <summary>
        ''' ShowDialog without an owner blocks until the dialog closes.
        ''' </summary>
        Friend Shared Function ShowFormDialog(e As Object) As DialogResult
            Return DirectCast(e, Form).ShowDialog()
        End Function

        ''' <summary>
        ''' Convert.ToInt32 unboxes the literal, so ToIntValue(1000) gives the page size 1000.
        ''' </summary>
        Friend Shared Function ToIntValue(e As Object) As Integer
            Return Convert.ToInt32(e)
        End Function

        Friend Shared Function ReadGrid(e As Object) As Object
            Return DirectCast(e, MainForm).DataGridView1
        End Function

        Friend Shared Function ReadDateTimePicker1(e As Object) As Object
            Return DirectCast(e, MainForm).DateTimePicker1
        End Function

        Friend Shared Function ReadDateTimePicker2(e As Object) As Object
            Return DirectCast(e, MainForm).DateTimePicker2
        End Function

        ''' <summary>
        ''' The designer fields map to these roles: Button1 is Previous, Button2 is Go, Button3 is
        ''' Next, TextBox1 holds the current page, Label9 the page count and MyProgress1 the busy
        ''' indicator.
        ''' </summary>
        Friend Shared Function ReadPreviousButton(e As Object) As Object
            Return DirectCast(e, MainForm).Button1
        End Function

        Friend Shared Function ReadGoButton(e As Object) As Object
            Return DirectCast(e, MainForm).Button2
        End Function

        Friend Shared Function ReadNextButton(e As Object) As Object
            Return DirectCast(e, MainForm).Button3
        End Function

        Friend Shared Function ReadPageTextBox(e As Object) As Object
            Return DirectCast(e, MainForm).TextBox1
        End Function

        Friend Shared Function ReadPageCountLabel(e As Object) As Object
            Return DirectCast(e, MainForm).Label9
        End Function

        Friend Shared Function ReadBusyIndicator(e As Object) As Object
            Return DirectCast(e, MainForm).MyProgress1
        End Function

        Friend Shared Function ReadWorker(e As Object) As Object
            Return DirectCast(e, MainForm)._worker
        End Function

        Friend Shared Sub SetWorkerReportsProgress(e As Object, o As Boolean)
            DirectCast(e, BackgroundWorker).WorkerReportsProgress = o
        End Sub

        Friend Shared Sub SetWorkerSupportsCancellation(e As Object, o As Boolean)
            DirectCast(e, BackgroundWorker).WorkerSupportsCancellation = o
        End Sub

        Friend Shared Function ReadWorkerIsBusy(e As Object) As Boolean
            Return DirectCast(e, BackgroundWorker).IsBusy
        End Function

        ''' <summary>
        ''' RunWorkerAsync throws if the worker is already busy, which is why HandleQueryClick
        ''' checks IsBusy first.
        ''' </summary>
        Friend Shared Sub StartWorker(e As Object)
            DirectCast(e, BackgroundWorker).RunWorkerAsync()
        End Sub

        Friend Shared Sub SetIndicatorVisible(e As Object, o As Boolean)
            DirectCast(e, Control).Visible = o
        End Sub

        Friend Shared Sub SetButtonEnabled(e As Object, o As Boolean)
            DirectCast(e, Control).Enabled = o
        End Sub

        Friend Shared Function ReadControlHeight(e As Object) As Integer
            Return DirectCast(e, Control).Height
        End Function

        Friend Shared Function ReadTextBoxText(e As Object) As String
            Return DirectCast(e, TextBox).Text
        End Function

        Friend Shared Sub SetTextBoxText(e As Object, o As String)
            DirectCast(e, TextBox).Text = o
        End Sub

        Friend Shared Function ReadLabelText(e As Object) As String
            Return DirectCast(e, Label).Text
        End Function

        Friend Shared Sub SetLabelText(e As Object, o As String)
            DirectCast(e, Label).Text = o
        End Sub

        ''' <summary>
        ''' The value carries a time of day as well as the date, and the 10-day check compares both.
        ''' </summary>
        Friend Shared Function ReadPickerValue(e As Object) As DateTime
            Return DirectCast(e, DateTimePicker).Value
        End Function

        Friend Shared Sub SetPickerValue(e As Object, o As DateTime)
            DirectCast(e, DateTimePicker).Value = o
        End Sub

        Friend Shared Function ReadColumns(e As Object) As Object
            Return DirectCast(e, DataGridView).Columns
        End Function

        Friend Shared Sub ClearColumns(e As Object)
            DirectCast(e, DataGridViewColumnCollection).Clear()
        End Sub

        ''' <summary>
        ''' Add(name, header) creates a text box column with that name and header text.
        ''' </summary>
        Friend Shared Sub AddColumn(e As Object, o As String, header As Object)
            DirectCast(e, DataGridViewColumnCollection).Add(o, CStr(header))
        End Sub

        Friend Shared Function ReadGridDataSource(e As Object) As Object
            Return DirectCast(e, DataGridView).DataSource
        End Function

        Friend Shared Sub SetGridDataSource(e As Object, o As Object)
            DirectCast(e, DataGridView).DataSource = o
        End Sub

        Friend Shared Function ReadColumnHeadersHeight(e As Object) As Integer
            Return DirectCast(e, DataGridView).ColumnHeadersHeight
        End Function

        Friend Shared Function ReadRowTemplate(e As Object) As Object
            Return DirectCast(e, DataGridView).RowTemplate
        End Function

        ''' <summary>
        ''' DataGridView.RowCount gives the same number that ReadRowCount gets from Rows.Count.
        ''' </summary>
        Friend Shared Function ReadRowTotal(e As Object) As Integer
            Return DirectCast(e, DataGridView).RowCount
        End Function

        Friend Shared Function ReadRows(e As Object) As Object
            Return DirectCast(e, DataGridView).Rows
        End Function

        Friend Shared Function ReadRowCount(e As Object) As Integer
            Return DirectCast(e, DataGridViewRowCollection).Count
        End Function

        ''' <summary>
        ''' The indexer throws ArgumentOutOfRangeException for an index outside 0 to Count - 1,
        ''' which FitLastRow's Catch takes for an empty grid.
        ''' </summary>
        Friend Shared Function ReadRowAt(e As Object, o As Integer) As Object
            Return DirectCast(e, DataGridViewRowCollection)(o)
        End Function

        Friend Shared Function ReadRowHeight(e As Object) As Integer
            Return DirectCast(e, DataGridViewRow).Height
        End Function

        Friend Shared Sub SetRowHeight(e As Object, o As Integer)
            DirectCast(e, DataGridViewRow).Height = o
        End Sub

        Friend Shared Sub SetRowReadOnly(e As Object, o As Boolean)
            DirectCast(e, DataGridViewRow).ReadOnly = o
        End Sub

        Friend Shared Function ReadHeaderCell(e As Object) As Object
            Return DirectCast(e, DataGridViewRow).HeaderCell
        End Function

        Friend Shared Sub SetCellValue(e As Object, o As Object)
            DirectCast(e, DataGridViewCell).Value = o
        End Sub

        Friend Shared Function ReadSelectedRows(e As Object) As Object
            Return DirectCast(e, DataGridView).SelectedRows
        End Function

        Friend Shared Function ReadSelectedRowAt(e As Object, o As Integer) As Object
            Return DirectCast(e, DataGridViewSelectedRowCollection)(o)
        End Function

        ''' <summary>
        ''' Index is the row's position in Rows, which HandleSelectionChanged compares with Count -
        ''' 1.
        ''' </summary>
        Friend Shared Function ReadBandIndex(e As Object) As Integer
            Return DirectCast(e, DataGridViewBand).Index
        End Function

        Friend Shared Sub ClearGridSelection(e As Object)
            DirectCast(e, DataGridView).ClearSelection()
        End Sub

        ''' <summary>
        ''' Counts DataTable rows, not grid rows, so RefreshData's first button test judges the
        ''' fetched table.
        ''' </summary>
        Friend Shared Function ReadTableRows(e As Object) As Object
            Return DirectCast(e, DataTable).Rows
        End Function

        Friend Shared Function ReadDataRowCount(e As Object) As Integer
            Return DirectCast(e, DataRowCollection).Count
        End Function

        Friend Shared Function ReadDefaultView(e As Object) As Object
            Return DirectCast(e, DataTable).DefaultView
        End Function

    End Class
End Namespace
