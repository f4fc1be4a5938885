Imports App.Database
Imports App.Records
Imports App.Session
Imports App.Timing
Imports Maintenance
Imports MessageDialogs
Imports MySql.Data.MySqlClient
Imports Scheduling

Namespace DataEntry
    Partial Friend Class ProductForm
        Inherits Form

        Private Sub OnResetClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CrystalButton2.MouseClick
            ' The picker's date is turned into text with format 20684 and parsed back. Texts 20708
            ' and 20730 are appended to that base to build the two range bounds. Both bounds come
            ' from the same base date.
            Dim baseDate As DateTime = ParseDate(FormatValue(GetPickerDate(GetDateTimePicker1(Me)), GetResourceString(20684)))
            SetPickerDate(GetDateTimePicker1(Me), ParseDate(JoinText(FormatDate(baseDate), GetResourceString(20708))))
            SetPickerDate(GetDateTimePicker2(Me), ParseDate(JoinText(FormatDate(baseDate), GetResourceString(20730))))
            ' Focus moves to each box as it is cleared, then returns to the second box once all
            ' five are empty.
            FocusControl(GetMyTextBox2(Me))
            SetTextBoxText(GetMyTextBox2(Me), "")
            FocusControl(GetMyTextBox3(Me))
            SetTextBoxText(GetMyTextBox3(Me), "")
            FocusControl(GetMyTextBox4(Me))
            SetTextBoxText(GetMyTextBox4(Me), "")
            FocusControl(GetMyTextBox5(Me))
            SetTextBoxText(GetMyTextBox5(Me), "")
            FocusControl(GetMyTextBox6(Me))
            SetTextBoxText(GetMyTextBox6(Me), "")
            FocusControl(GetMyTextBox2(Me))
            ' The remaining boxes are set to resource texts instead of being emptied. Boxes 1 and
            ' 9 to 13 get text 3798, and boxes 7 and 8 get text 21886.
            SetTextBoxText(GetMyTextBox1(Me), GetResourceString(3798))
            SetTextBoxText(GetMyTextBox7(Me), GetResourceString(21886))
            SetTextBoxText(GetMyTextBox8(Me), GetResourceString(21886))
            SetTextBoxText(GetMyTextBox9(Me), GetResourceString(3798))
            SetTextBoxText(GetMyTextBox10(Me), GetResourceString(3798))
            SetTextBoxText(GetMyTextBox11(Me), GetResourceString(3798))
            SetTextBoxText(GetMyTextBox12(Me), GetResourceString(3798))
            SetTextBoxText(GetMyTextBox13(Me), GetResourceString(3798))
            ' Unticking a box that was ticked raises CheckedChanged, and OnRangeCheckedChanged
            ' then disables that box's group. A reset therefore leaves every range group disabled.
            SetCheckBoxChecked(GetCheckBox1(Me), False)
            SetCheckBoxChecked(GetCheckBox2(Me), False)
            SetCheckBoxChecked(GetCheckBox3(Me), False)
            SetCheckBoxChecked(GetCheckBox4(Me), False)
        End Sub

        ''' <summary>
        ''' One handler serves all four boxes. It sets every group from its own box each time, so
        ''' the result does not depend on which box raised the event.
        ''' </summary>
        Private Sub OnRangeCheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox1.CheckedChanged, CheckBox2.CheckedChanged, CheckBox3.CheckedChanged, CheckBox4.CheckedChanged
            ' A ticked range box enables the group of min/max boxes beside it, the one of the same number.
            GroupBox1.Enabled = CheckBox1.Checked
            GroupBox2.Enabled = CheckBox2.Checked
            GroupBox3.Enabled = CheckBox3.Checked
            GroupBox4.Enabled = CheckBox4.Checked
        End Sub

        Private Sub OnOpenProductUrlClick(ByVal sender As Object, ByVal e As EventArgs) Handles OpenProductUrlMenuItem.Click
            Dim path As String = ""
            ' GetCellRowIndex gives -1 when there is no current cell. Indexing the rows with -1
            ' throws, and the Catch below turns that into an empty path.
            Dim rowIndex As Long = GetCellRowIndex(GetCurrentCell(GetProductGrid(Me)))
            Try
                ' Any failure while reading column 10 of the current row leaves path empty, and
                ' the rest of the handler is skipped.
                path = FormatAsText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetProductGrid(Me)), CInt(rowIndex))), 10)))
            Catch ex As Exception
            End Try
            ' An empty path ends the handler with no dialog and no sync.
            Dim hasPath As Boolean = path <> ""
            If hasPath Then
                ' VB's And evaluates both sides. Telemetry must therefore be a TimeRecord, or the
                ' CType throws before any dialog is shown.
                Dim canRun As Boolean = CType(SetupHelpers.Telemetry, TimeRecord).Description = GetResourceString(21124) And CType(SetupHelpers.Telemetry, TimeRecord).EndTime > SetupHelpers.LastRunTime
                ' A sync runs only when the Telemetry description equals text 21124 and its
                ' EndTime is later than LastRunTime. Otherwise dialog 21134 is shown with title
                ' 3438.
                If canRun Then
                    StartSync(path, rowIndex)
                Else
                    Dim dialog As MessageDialog = New MessageDialog(GetResourceString(21134), GetResourceString(3438))
                    ShowModalDialog(dialog)
                End If
            End If
        End Sub

        Private Sub OnSyncWorkerDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SyncWorker.DoWork
            ' When the first check fails, OpenStore is called once and the check is
            ' repeated. If it still fails, the worker ends quietly and nothing is written.
            Dim ready As Boolean = Not IsReadyToSave(_dbConnection)
            ' Here ready is True while the store is still closed. It takes its usual meaning on
            ' the reassignment below.
            If ready Then
                OpenStore(_dbConnection)
            End If
            ready = IsReadyToSave(_dbConnection)
            If Not ready Then
                Return
            End If
            Dim entry As Record = New Record()
            ' _lastSyncDate and _currentRecord are set on the form before the worker starts. This
            ' handler only reads them.
            entry.CreatedAt = _lastSyncDate
            entry.Name = CType(_currentRecord, SessionInfo).Title
            entry.Code = CType(_currentRecord, SessionInfo).Caption
            entry.Notes = CType(_currentRecord, SessionInfo).Tag
            ' The numeric fields are assigned by position, not by matching name: Ratio goes to
            ' Weight, Weight to Price, Scale to Discount and Offset to Tax.
            entry.Weight = CType(_currentRecord, SessionInfo).Ratio
            entry.Price = CType(_currentRecord, SessionInfo).Weight
            entry.Discount = CType(_currentRecord, SessionInfo).Scale
            entry.Tax = CType(_currentRecord, SessionInfo).Offset
            entry.Comment = CType(_currentRecord, SessionInfo).Footer
            entry.Remarks = CType(_currentRecord, SessionInfo).Header
            entry.Description = CType(_currentRecord, SessionInfo).Prefix
            entry.Reference = CType(_currentRecord, SessionInfo).Suffix
            ' Status is the only field taken from Telemetry instead of from the row.
            entry.Status = CType(SetupHelpers.Telemetry, TimeRecord).Label
            ' The Boolean from SaveRecord is not read. The store is left open and is closed in
            ' OnSyncWorkerCompleted.
            SaveRecord(entry, CType(GetRecordSource(_dbConnection), MySqlConnection))
        End Sub

        ''' <summary>
        ''' This runs on the UI thread after DoWork ends, whether DoWork returned early, saved or
        ''' threw.
        ''' </summary>
        Private Sub OnSyncWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SyncWorker.RunWorkerCompleted
            ' Exceptions from CloseStore are swallowed, so completion never raises.
            Try
                CloseStore(_dbConnection)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' A double-click follows the same path as the menu item: read column 10, check Telemetry,
        ''' then StartSync or show the denied dialog.
        ''' </summary>
        Private Sub OnProductGridDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ProductGrid.MouseDoubleClick
            Dim path As String = ""
            Dim rowIndex As Long = GetCellRowIndex(GetCurrentCell(GetProductGrid(Me)))
            Try
                path = FormatAsText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetProductGrid(Me)), CInt(rowIndex))), 10)))
            Catch ex As Exception
            End Try
            Dim hasPath As Boolean = path <> ""
            If hasPath Then
                Dim canRun As Boolean = CType(SetupHelpers.Telemetry, TimeRecord).Description = GetResourceString(21124) And CType(SetupHelpers.Telemetry, TimeRecord).EndTime > SetupHelpers.LastRunTime
                If canRun Then
                    StartSync(path, rowIndex)
                Else
                    Dim dialog As MessageDialog = New MessageDialog(GetResourceString(21134), GetResourceString(3438))
                    ShowModalDialog(dialog)
                End If
            End If
        End Sub

        Private Sub StartSync(ByVal path As String, ByVal rowIndex As Long)
            Try
                ' The link is opened before the row is read. It stays open even if a later step
                ' fails or the row has no Title.
                OpenPath(path)
                Dim info As SessionInfo = New SessionInfo()
                ' The SessionInfo created on the line above is replaced here.
                info = CType(InvokeReadRecord(Me, CInt(rowIndex)), SessionInfo)
                ' ReadRecord returns a blank SessionInfo when any cell fails to convert, so an
                ' unreadable row stops here. A Title of Nothing also stops it, because VB compares
                ' Nothing and "" as equal.
                Dim proceed As Boolean = info.Title <> ""
                If proceed Then
                    Dim state As ScheduleState = New ScheduleState()
                    ' The current time is round-tripped through format 12484, so LastUpdated keeps
                    ' only what that format preserves.
                    state.LastUpdated = ParseDate(FormatValue(GetCurrentTime(), GetResourceString(12484)))
                    state.Label = info.Title
                    state.Caption = info.Caption
                    state.Notes = info.Tag
                    ' ScheduleState gets the numeric fields by position too: Ratio to Weight,
                    ' Weight to Scale, Scale to Offset and Offset to Total.
                    state.Weight = info.Ratio
                    state.Scale = info.Weight
                    state.Offset = info.Scale
                    state.Total = info.Offset
                    state.Owner = info.Footer
                    state.Title = info.Header
                    state.Location = info.Prefix
                    state.Remark = info.Suffix
                    InsertRecord(state)
                    proceed = IsReadyToSave(_dbConnection)
                    If proceed Then
                        Return
                    End If
                    _lastSyncDate = GetCurrentTime()
                    Dim baseDate As DateTime
                    ' A failure in TryReadDate is ignored, and _lastSyncDate keeps the local
                    ' current time.
                    Try
                        DataAccess2.TryReadDate(_lastSyncDate)
                    Catch ex As Exception
                    End Try
                    ' The range pickers are rebuilt from the sync date in the same way as in
                    ' OnResetClick.
                    baseDate = ParseDate(FormatValue(_lastSyncDate, GetResourceString(20684)))
                    ' These calls set _fromDate and _tempDatePicker, not DateTimePicker1 and
                    ' DateTimePicker2. OnRefreshWorkerDoWork hands those two fields to FindRecord
                    ' and FindRecordId.
                    SetPickerDate(_fromDate, ParseDate(JoinText(FormatDate(baseDate), GetResourceString(20708))))
                    SetPickerDate(_tempDatePicker, ParseDate(JoinText(FormatDate(baseDate), GetResourceString(20730))))
                    ' This must be assigned before StartWorker, because DoWork reads it.
                    _currentRecord = info
                    SetWorkerReportsProgress(GetSyncWorker(Me), True)
                    SetWorkerSupportsCancellation(GetSyncWorker(Me), True)
                    ' If the worker is already running, the request is dropped rather than queued.
                    proceed = Not IsWorkerBusy(GetSyncWorker(Me))
                    If proceed Then StartWorker(GetSyncWorker(Me))
                End If
            Catch ex As Exception
                ' Any exception in this method ends up here. Its text is appended to message
                ' 21160.
                Dim dialog As MessageDialog = New MessageDialog(JoinText(GetResourceString(21160), GetExceptionText(ex)), GetResourceString(3438))
                ' The dialog shows text 21160 followed directly by the exception message, with no
                ' separator added by JoinText.
                ShowModalDialog(dialog)
            End Try
        End Sub

        Private Sub OnAddFavoriteClick(ByVal sender As Object, ByVal e As EventArgs) Handles AddFavoriteMenuItem.Click
            ' No current cell gives -1, which is turned away just below before any row is read.
            Dim rowIndex As Long = GetCellRowIndex(GetCurrentCell(GetProductGrid(Me)))
            ' A negative index means there is no current row.
            Dim hasRow As Boolean = rowIndex >= 0L
            If Not hasRow Then
                Return
            End If
            Dim info As SessionInfo = New SessionInfo()
            ' ReadRecord runs here on the UI thread, through InvokeReadRecord.
            info = CType(InvokeReadRecord(Me, CInt(rowIndex)), SessionInfo)
            hasRow = info.Title <> ""
            If Not hasRow Then
                Return
            End If
            ' The same Telemetry check as the click handlers. A denied request shows dialog 21134
            ' and saves nothing.
            Dim canRun As Boolean = CType(SetupHelpers.Telemetry, TimeRecord).Description = GetResourceString(21124) And CType(SetupHelpers.Telemetry, TimeRecord).EndTime > SetupHelpers.LastRunTime
            If Not canRun Then
                Dim deniedDialog As MessageDialog = New MessageDialog(GetResourceString(21134), GetResourceString(3438))
                ShowModalDialog(deniedDialog)
                Return
            End If
            ' Like the worker, this copies the fields by position.
            Dim product As App.Data.ProductInfo = New App.Data.ProductInfo()
            ' RecordDate is the current time passed through format 12484 and parsed back, the same
            ' way as LastUpdated in StartSync.
            product.RecordDate = ParseDate(FormatValue(GetCurrentTime(), GetResourceString(12484)))
            product.ItemId = info.Title
            product.Title = info.Caption
            product.ShopName = info.Tag
            product.Price = info.Ratio
            product.Sales = info.Weight
            product.ReviewCount = info.Scale
            product.Rating = info.Offset
            product.Category = info.Footer
            product.Location = info.Header
            product.Remark = info.Prefix
            product.Url = info.Suffix
            ' The outcome of SaveProduct only chooses between dialog 21176 and dialog 21190.
            Dim valid As Boolean = SaveProduct(product)
            If valid Then
                Dim savedDialog As MessageDialog = New MessageDialog(GetResourceString(21176), GetResourceString(3438))
                ShowModalDialog(savedDialog)
            Else
                Dim failedDialog As MessageDialog = New MessageDialog(GetResourceString(21190), GetResourceString(3438))
                ShowModalDialog(failedDialog)
            End If
        End Sub

        ''' <summary>
        ''' Reads one grid row into a SessionInfo. Text cells go through CStr and numeric cells
        ''' through CDbl, so a DBNull cell throws InvalidCastException and sends control to the
        ''' Catch.
        ''' </summary>
        Private Function ReadRecord(ByVal rowIndex As Integer) As SessionInfo
            Dim info As SessionInfo = New SessionInfo()
            Try
                ' Cells 0 to 10 map onto SessionInfo in order. Column 10 goes to Suffix, the same
                ' cell the click handlers open as a link.
                info.StartTime = ConvertToDate(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetProductGrid(Me)), rowIndex)), 0)))
                info.Title = FormatAsText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetProductGrid(Me)), rowIndex)), 1)))
                info.Caption = FormatAsText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetProductGrid(Me)), rowIndex)), 2)))
                info.Tag = FormatAsText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetProductGrid(Me)), rowIndex)), 3)))
                info.Ratio = ConvertToDouble(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetProductGrid(Me)), rowIndex)), 4)))
                info.Weight = ConvertToDouble(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetProductGrid(Me)), rowIndex)), 5)))
                info.Scale = ConvertToDouble(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetProductGrid(Me)), rowIndex)), 6)))
                info.Offset = ConvertToDouble(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetProductGrid(Me)), rowIndex)), 7)))
                info.Footer = FormatAsText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetProductGrid(Me)), rowIndex)), 8)))
                info.Header = FormatAsText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetProductGrid(Me)), rowIndex)), 9)))
                info.Suffix = FormatAsText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetProductGrid(Me)), rowIndex)), 10)))
                Return info
            Catch ex As Exception
                ' A new blank instance is returned instead of the partly filled one, so callers
                ' get either every field or none. Their Title check then treats the row as empty.
                Return New SessionInfo()
            End Try
        End Function

        Private Sub OnTimerTick(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshTimer.Tick
            ' A tick with no current cell returns at once and leaves _currentRecord unchanged.
            Dim rowIndex As Long = GetCellRowIndex(GetCurrentCell(GetProductGrid(Me)))
            Dim hasRow As Boolean = rowIndex >= 0L
            If Not hasRow Then
                Return
            End If
            ' _currentRecord is replaced before the checks below. It changes even when this tick
            ' returns early.
            _currentRecord = InvokeReadRecord(Me, CInt(rowIndex))
            hasRow = CType(_currentRecord, SessionInfo).Title <> ""
            If Not hasRow Then
                Return
            End If
            ' This is the same Telemetry check as the click handlers. When it fails, each tick
            ' that reaches this point shows dialog 21134 again.
            Dim proceed As Boolean = CType(SetupHelpers.Telemetry, TimeRecord).Description = GetResourceString(21124) And CType(SetupHelpers.Telemetry, TimeRecord).EndTime > SetupHelpers.LastRunTime
            If Not proceed Then
                Dim dialog As MessageDialog = New MessageDialog(GetResourceString(21134), GetResourceString(3438))
                ShowModalDialog(dialog)
                Return
            End If
            proceed = IsReadyToSave(_dbConnection)
            If proceed Then
                Return
            End If
            _lastSyncDate = GetCurrentTime()
            Try
                DataAccess2.TryReadDate(_lastSyncDate)
            Catch ex As Exception
            End Try
            ' The bounds are derived exactly as in StartSync, but this path starts the other
            ' worker.
            Dim baseDate As DateTime = ParseDate(FormatValue(_lastSyncDate, GetResourceString(20684)))
            ' The bounds are written to _fromDate and _tempDatePicker before the worker starts, so
            ' OnRefreshWorkerDoWork reads the values set on this tick.
            SetPickerDate(_fromDate, ParseDate(JoinText(FormatDate(baseDate), GetResourceString(20708))))
            SetPickerDate(_tempDatePicker, ParseDate(JoinText(FormatDate(baseDate), GetResourceString(20730))))
            SetWorkerReportsProgress(GetRefreshWorker(Me), True)
            SetWorkerSupportsCancellation(GetRefreshWorker(Me), True)
            ' A tick that arrives while the worker is still busy is skipped.
            proceed = Not IsWorkerBusy(GetRefreshWorker(Me))
            If proceed Then
                StartWorker(GetRefreshWorker(Me))
            End If
        End Sub

        ''' <summary>
        ''' Runs on the worker thread. It opens _dbConnection when needed and gives up quietly if
        ''' the store still will not open.
        ''' </summary>
        Private Sub OnRefreshWorkerDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles RefreshWorker.DoWork
            Dim ready As Boolean = Not IsReadyToSave(_dbConnection)
            If ready Then
                OpenStore(_dbConnection)
            End If
            ready = IsReadyToSave(_dbConnection)
            If Not ready Then
                Return
            End If
            ' The pickers and _currentRecord were set by the UI thread before the worker started.
            _recordFound = FindRecord(_fromDate, _tempDatePicker, CType(_currentRecord, SessionInfo).Suffix, CType(GetRecordSource(_dbConnection), MySqlConnection))
            ' When FindRecord returns True, the id lookup is skipped and _attemptCount keeps its
            ' previous value.
            ready = Not _recordFound
            If Not ready Then
                Return
            End If
            ' The lookup is filtered by the same two pickers but keyed on the Telemetry label
            ' instead of the row's Suffix.
            _attemptCount = FindRecordId(_fromDate, _tempDatePicker, CType(SetupHelpers.Telemetry, TimeRecord).Label, CType(GetRecordSource(_dbConnection), MySqlConnection))
        End Sub

        ''' <summary>
        ''' Every numbered text in the form is looked up here by number: captions, formats, dialog
        ''' messages and the keys LoadRecords matches against. The result is Object, and callers
        ''' convert it with CStr or Format.
        ''' </summary>
        Friend Shared Function GetResourceString(e As Integer) As Object
            Return ResourceTable.ResourceStrings.jsj(e)
        End Function

        ''' <summary>
        ''' This and the store helpers below DirectCast their argument, so passing anything but a
        ''' SettingsStore throws InvalidCastException. Configure closes any open connection and
        ''' drops it, so the next use connects with the new settings.
        ''' </summary>
        Friend Shared Sub ConfigureStore(e As Object, o As Object)
            DirectCast(e, AppSettings.SettingsStore).Configure(CStr(o))
        End Sub

        ''' <summary>
        ''' True only when the store already holds a connection and its State is Open. A store that
        ''' has never been used reports False.
        ''' </summary>
        Friend Shared Function IsReadyToSave(e As Object) As Boolean
            Return DirectCast(e, AppSettings.SettingsStore).IsOpen()
        End Function

        ''' <summary>
        ''' Open does nothing when the connection is already open, so repeated calls are harmless.
        ''' </summary>
        Friend Shared Sub OpenStore(e As Object)
            DirectCast(e, AppSettings.SettingsStore).Open()
        End Sub

        ''' <summary>
        ''' Close does nothing when the store has no open connection.
        ''' </summary>
        Friend Shared Sub CloseStore(e As Object)
            DirectCast(e, AppSettings.SettingsStore).Close()
        End Sub

        ''' <summary>
        ''' GetStoreValue opens the store if needed before returning its connection. Callers cast it
        ''' to MySqlConnection, which holds only when the settings carry no Provider key.
        ''' </summary>
        Friend Shared Function GetRecordSource(e As Object) As Object
            Return DirectCast(e, AppSettings.SettingsStore).GetStoreValue()
        End Function

        ''' <summary>
        ''' LoadRecords uses this to do nothing until the form's window handle exists.
        ''' </summary>
        Friend Shared Function HasHandle(e As Object) As Boolean
            Return DirectCast(e, Form).IsHandleCreated
        End Function

        ''' <summary>
        ''' ApplyCaptions clears the columns, unbinds the grid and adds eleven columns named "0" to
        ''' "10" with captions from the resource table.
        ''' </summary>
        Friend Shared Sub ResetGridState(e As Object)
            DirectCast(e, ProductForm).ApplyCaptions()
        End Sub

        ''' <summary>
        ''' Before any data is bound the grid has only its captioned columns: one empty read-only
        ''' row is added and stretched over the free height.
        ''' </summary>
        Friend Shared Sub RefreshRowLayout(e As Object)
            Dim grid As DataGridView = DirectCast(e, ProductForm).ProductGrid
            ' Rows.Add returns the new row's index, which is used to reach the row and set its
            ' height. A 300-pixel grid with a 25-pixel header gives a 275-pixel row.
            grid.Rows(grid.Rows.Add()).Height = grid.Height - grid.ColumnHeadersHeight
        End Sub

        Friend Shared Sub InvokeLoadRecords(e As Object, o As Object)
            DirectCast(e, ProductForm).LoadRecords(CStr(o))
        End Sub

        ''' <summary>
        ''' ReadRecord is called directly on the caller's thread. Nothing is marshalled to the UI
        ''' thread.
        ''' </summary>
        Friend Shared Function InvokeReadRecord(e As Object, o As Integer) As Object
            Return DirectCast(e, ProductForm).ReadRecord(o)
        End Function

        Friend Shared Function SaveRecord(e As Object, o As Object) As Boolean
            Return App.Data.RecordRepository.SaveRecord(e, o)
        End Function

        ''' <summary>
        ''' The two pickers are passed as they are, and the lookup reads their dates itself.
        ''' </summary>
        Friend Shared Function FindRecord(e As Object, o As Object, name As Object, db As Object) As Boolean
            Return DataAccess.DatabaseHelper.TryReadRecord(e, o, name, db)
        End Function

        Friend Shared Function FindRecordId(e As Object, o As Object, name As Object, db As Object) As Long
            Return DataAccess.DatabaseHelper.ReadFirstLong(e, o, name, db)
        End Function

        ''' <summary>
        ''' Takes the ScheduleState built in StartSync. The Boolean result is not read there.
        ''' </summary>
        Friend Shared Function InsertRecord(e As Object) As Boolean
            Return Global.Reporting.ReportQueries.InsertRecord(e)
        End Function

        Friend Shared Function SaveProduct(e As Object) As Boolean
            Return Global.Database.OleDbDataHelper.SaveRecord(e)
        End Function

        ''' <summary>
        ''' This getter and the ones below return the form's controls typed as Object. Each
        ''' DirectCast throws InvalidCastException when given anything but a ProductForm.
        ''' </summary>
        Friend Shared Function GetSyncWorker(e As Object) As Object
            Return DirectCast(e, ProductForm).SyncWorker
        End Function

        Friend Shared Function GetRefreshWorker(e As Object) As Object
            Return DirectCast(e, ProductForm).RefreshWorker
        End Function

        Friend Shared Function GetLoadWorker(e As Object) As Object
            Return DirectCast(e, ProductForm).LoadWorker
        End Function

        Friend Shared Function GetLoadProgress(e As Object) As Object
            Return DirectCast(e, ProductForm).LoadProgress
        End Function

        Friend Shared Function GetProductGrid(e As Object) As Object
            Return DirectCast(e, ProductForm).ProductGrid
        End Function

        Friend Shared Function GetDateTimePicker1(e As Object) As Object
            Return DirectCast(e, ProductForm).DateTimePicker1
        End Function

        Friend Shared Function GetDateTimePicker2(e As Object) As Object
            Return DirectCast(e, ProductForm).DateTimePicker2
        End Function

        Friend Shared Function GetButton1(e As Object) As Object
            Return DirectCast(e, ProductForm).Button1
        End Function

        Friend Shared Function GetButton2(e As Object) As Object
            Return DirectCast(e, ProductForm).Button2
        End Function

        Friend Shared Function GetButton3(e As Object) As Object
            Return DirectCast(e, ProductForm).Button3
        End Function

        Friend Shared Function GetTextBox1(e As Object) As Object
            Return DirectCast(e, ProductForm).TextBox1
        End Function

        Friend Shared Function GetLabel9(e As Object) As Object
            Return DirectCast(e, ProductForm).Label9
        End Function

        Friend Shared Function GetMyTextBox1(e As Object) As Object
            Return DirectCast(e, ProductForm).MyTextBox1
        End Function

        Friend Shared Function GetMyTextBox2(e As Object) As Object
            Return DirectCast(e, ProductForm).MyTextBox2
        End Function

        Friend Shared Function GetMyTextBox3(e As Object) As Object
            Return DirectCast(e, ProductForm).MyTextBox3
        End Function

        Friend Shared Function GetMyTextBox4(e As Object) As Object
            Return DirectCast(e, ProductForm).MyTextBox4
        End Function

        Friend Shared Function GetMyTextBox5(e As Object) As Object
            Return DirectCast(e, ProductForm).MyTextBox5
        End Function

        Friend Shared Function GetMyTextBox6(e As Object) As Object
            Return DirectCast(e, ProductForm).MyTextBox6
        End Function

        Friend Shared Function GetMyTextBox7(e As Object) As Object
            Return DirectCast(e, ProductForm).MyTextBox7
        End Function

        Friend Shared Function GetMyTextBox8(e As Object) As Object
            Return DirectCast(e, ProductForm).MyTextBox8
        End Function

        Friend Shared Function GetMyTextBox9(e As Object) As Object
            Return DirectCast(e, ProductForm).MyTextBox9
        End Function

        Friend Shared Function GetMyTextBox10(e As Object) As Object
            Return DirectCast(e, ProductForm).MyTextBox10
        End Function

        Friend Shared Function GetMyTextBox11(e As Object) As Object
            Return DirectCast(e, ProductForm).MyTextBox11
        End Function

        Friend Shared Function GetMyTextBox12(e As Object) As Object
            Return DirectCast(e, ProductForm).MyTextBox12
        End Function

        Friend Shared Function GetMyTextBox13(e As Object) As Object
            Return DirectCast(e, ProductForm).MyTextBox13
        End Function

        Friend Shared Function GetCheckBox1(e As Object) As Object
            Return DirectCast(e, ProductForm).CheckBox1
        End Function

        Friend Shared Function GetCheckBox2(e As Object) As Object
            Return DirectCast(e, ProductForm).CheckBox2
        End Function

        Friend Shared Function GetCheckBox3(e As Object) As Object
            Return DirectCast(e, ProductForm).CheckBox3
        End Function

        Friend Shared Function GetCheckBox4(e As Object) As Object
            Return DirectCast(e, ProductForm).CheckBox4
        End Function

        Friend Shared Function GetColumnHeaderHeight(e As Object) As Integer
            Return DirectCast(e, DataGridView).ColumnHeadersHeight
        End Function

        Friend Shared Function GetGridRowTemplate(e As Object) As Object
            Return DirectCast(e, DataGridView).RowTemplate
        End Function

        Friend Shared Function GetRowHeight(e As Object) As Integer
            Return DirectCast(e, DataGridViewRow).Height
        End Function

        Friend Shared Sub SetGridRowHeight(e As Object, o As Integer)
            DirectCast(e, DataGridViewRow).Height = o
        End Sub

        Friend Shared Sub SetRowReadOnly(e As Object, o As Boolean)
            DirectCast(e, DataGridViewRow).ReadOnly = o
        End Sub

        Friend Shared Function GetControlHeight(e As Object) As Integer
            Return DirectCast(e, Control).Height
        End Function

        Friend Shared Function GetColumns(e As Object) As Object
            Return DirectCast(e, DataGridView).Columns
        End Function

        Friend Shared Sub ClearColumns(e As Object)
            DirectCast(e, DataGridViewColumnCollection).Clear()
        End Sub

        ''' <summary>
        ''' Columns.Add takes a name and then a header text. ApplyCaptions passes "0" to "10" as
        ''' names and resource texts as headers.
        ''' </summary>
        Friend Shared Sub AddGridColumn(e As Object, o As Object, header As Object)
            DirectCast(e, DataGridViewColumnCollection).Add(CStr(o), CStr(header))
        End Sub

        Friend Shared Function GetGridDataSource(e As Object) As Object
            Return DirectCast(e, DataGridView).DataSource
        End Function

        Friend Shared Sub SetGridDataSource(e As Object, o As Object)
            DirectCast(e, DataGridView).DataSource = o
        End Sub

        Friend Shared Function GetGridRows(e As Object) As Object
            Return DirectCast(e, DataGridView).Rows
        End Function

        Friend Shared Function GetRowCount(e As Object) As Integer
            Return DirectCast(e, DataGridViewRowCollection).Count
        End Function

        Friend Shared Function GetGridRowCount(e As Object) As Integer
            Return DirectCast(e, DataGridView).RowCount
        End Function

        ''' <summary>
        ''' The indexer throws for an index outside the collection, -1 included. The click handlers
        ''' rely on that to leave path empty through their Catch.
        ''' </summary>
        Friend Shared Function GetRowAt(e As Object, o As Integer) As Object
            Return DirectCast(e, DataGridViewRowCollection)(o)
        End Function

        Friend Shared Function GetRowHeaderCell(e As Object) As Object
            Return DirectCast(e, DataGridViewRow).HeaderCell
        End Function

        Friend Shared Function GetRowCells(e As Object) As Object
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
            ' A missing current cell gives -1 instead of throwing, which is why callers test
            ' rowIndex >= 0.
            Return If(e Is Nothing, -1, DirectCast(e, DataGridViewCell).RowIndex)
        End Function

        Friend Shared Function GetSelectedRows(e As Object) As Object
            Return DirectCast(e, DataGridView).SelectedRows
        End Function

        ''' <summary>
        ''' Index 0 of an empty selection throws. OnGridSelectionChanged's Catch absorbs that case.
        ''' </summary>
        Friend Shared Function GetSelectedRowAt(e As Object, o As Integer) As Object
            Return DirectCast(e, DataGridViewSelectedRowCollection)(o)
        End Function

        Friend Shared Function GetBandIndex(e As Object) As Integer
            Return DirectCast(e, DataGridViewBand).Index
        End Function

        Friend Shared Sub ClearGridSelection(e As Object)
            DirectCast(e, DataGridView).ClearSelection()
        End Sub

        Friend Shared Function LateGetMember(e As Object, o As Type, name As String, args As Object(), names As String(), types As Type(), copyBack As Boolean()) As Object
            ' Resolves the member by name at run time on whatever object is passed. FitLastRow
            ' reaches the grid's DataSource this way without a fixed type.
            Return Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(e, o, name, args, names, types, copyBack)
        End Function

        Friend Shared Sub LateCallMember(e As Object, o As Type, name As String, args As Object(), names As String(), types As Type(), copyBack As Boolean(), ignoreReturn As Boolean)
            ' With ignoreReturn True, any value the member returns is discarded.
            Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateCall(e, o, name, args, names, types, copyBack, ignoreReturn)
        End Sub

        Friend Shared Function GetTableRows(e As Object) As Object
            Return DirectCast(e, DataTable).Rows
        End Function

        Friend Shared Function GetTableRowCount(e As Object) As Integer
            Return DirectCast(e, DataRowCollection).Count
        End Function

        ''' <summary>
        ''' The grid is bound to the table's DefaultView, so sorting or filtering that view changes
        ''' what the grid shows.
        ''' </summary>
        Friend Shared Function GetTableView(e As Object) As Object
            Return DirectCast(e, DataTable).DefaultView
        End Function

        Friend Shared Sub SetControlEnabled(e As Object, o As Boolean)
            DirectCast(e, Control).Enabled = o
        End Sub

        Friend Shared Sub SetControlVisible(e As Object, o As Boolean)
            DirectCast(e, Control).Visible = o
        End Sub

        Friend Shared Sub FocusControl(e As Object)
            DirectCast(e, Control).Focus()
        End Sub

        Friend Shared Function GetTextBoxText(e As Object) As Object
            Return DirectCast(e, TextBox).Text
        End Function

        Friend Shared Sub SetTextBoxText(e As Object, o As Object)
            DirectCast(e, TextBox).Text = CStr(o)
        End Sub

        Friend Shared Function GetLabelText(e As Object) As Object
            Return DirectCast(e, Label).Text
        End Function

        Friend Shared Sub SetLabelText(e As Object, o As Object)
            DirectCast(e, Label).Text = CStr(o)
        End Sub

        Friend Shared Sub SetCheckBoxChecked(e As Object, o As Boolean)
            DirectCast(e, CheckBox).Checked = o
        End Sub

        Friend Shared Function GetPickerDate(e As Object) As Date
            Return DirectCast(e, DateTimePicker).Value
        End Function

        Friend Shared Sub SetPickerDate(e As Object, o As Date)
            DirectCast(e, DateTimePicker).Value = o
        End Sub

        Friend Shared Function GetCurrentTime() As Date
            ' Now is local time, and it is read afresh on each call.
            Return Now
        End Function

        ''' <summary>
        ''' CInt throws on text that is not a number; the callers' Catch takes it.
        ''' </summary>
        Friend Shared Function ParseInt(e As Object) As Integer
            Return CInt(e)
        End Function

        Friend Shared Function ConvertToInt(e As Object) As Integer
            ' Used for the page size, so LoadRecords and the load worker both request 1000 rows
            ' per page.
            Return Convert.ToInt32(e)
        End Function

        Friend Shared Function ConvertToDouble(e As Object) As Double
            ' CDbl and CDate parse text with the current culture, so the same cell text can read
            ' differently under other regional settings.
            Return CDbl(e)
        End Function

        Friend Shared Function ConvertToDate(e As Object) As Date
            Return CDate(e)
        End Function

        Friend Shared Function FormatAsText(e As Object) As String
            ' CStr of DBNull throws InvalidCastException. An empty link cell therefore ends in the
            ' click handlers' Catch with path left empty.
            Return CStr(e)
        End Function

        Friend Shared Function FormatInt(e As Integer) As Object
            Return e.ToString()
        End Function

        Friend Shared Function FormatValue(e As Object, o As Object) As Object
            ' VB's Format applies the given format text to the value and returns the result as a
            ' String.
            Return Format(e, CStr(o))
        End Function

        ''' <summary>
        ''' CStr leaves out a midnight time, so a day read back through FormatValue joins cleanly
        ''' with a time of day.
        ''' </summary>
        Friend Shared Function FormatDate(e As Date) As Object
            Return CStr(e)
        End Function

        Friend Shared Function ParseDate(e As Object) As Date
            Return CDate(e)
        End Function

        Friend Shared Function JoinText(e As Object, o As Object) As Object
            ' The two texts are joined with no separator, so any space between date and time must
            ' already be part of the appended text.
            Return CStr(e) & CStr(o)
        End Function

        Friend Shared Function GetExceptionText(e As Object) As Object
            Return DirectCast(e, Exception).Message
        End Function

        Friend Shared Function ShowModalDialog(e As Object) As DialogResult
            ' ShowDialog blocks until the dialog closes. No caller reads the returned result.
            Return DirectCast(e, Form).ShowDialog()
        End Function

        Friend Shared Sub OpenPath(e As Object)
            ' Process.Start hands the text to the system to open. Any failure throws into
            ' StartSync's Catch and shows dialog 21160.
            Process.Start(CStr(e))
        End Sub

        Friend Shared Sub SetWorkerReportsProgress(e As Object, o As Boolean)
            DirectCast(e, System.ComponentModel.BackgroundWorker).WorkerReportsProgress = o
        End Sub

        Friend Shared Sub SetWorkerSupportsCancellation(e As Object, o As Boolean)
            DirectCast(e, System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = o
        End Sub

        Friend Shared Function IsWorkerBusy(e As Object) As Boolean
            Return DirectCast(e, System.ComponentModel.BackgroundWorker).IsBusy
        End Function

        Friend Shared Sub StartWorker(e As Object)
            ' RunWorkerAsync throws InvalidOperationException when the worker is busy. Every
            ' caller checks IsWorkerBusy first.
            DirectCast(e, System.ComponentModel.BackgroundWorker).RunWorkerAsync()
        End Sub

        ''' <summary>
        ''' Runs the delegate on the control's UI thread; an EventHandler needs both of its
        ''' arguments in the array (Mono does not fill in the second).
        ''' </summary>
        Friend Shared Sub InvokeOnControl(e As Object, o As Object, args As Object())
            ' Control.Invoke blocks the calling worker until the delegate has run on the UI
            ' thread. The table is therefore bound before DoWork returns and RunWorkerCompleted
            ' runs.
            DirectCast(e, Control).Invoke(DirectCast(o, [Delegate]), args)
        End Sub

    End Class
End Namespace
