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

        Private Sub OnCommandClick(ByVal sender As Object, ByVal e As MouseEventArgs)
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
            SetTextBoxText(GetMyTextBox1(Me), GetResourceString(3798))
            SetTextBoxText(GetMyTextBox7(Me), GetResourceString(21886))
            SetTextBoxText(GetMyTextBox8(Me), GetResourceString(21886))
            SetTextBoxText(GetMyTextBox9(Me), GetResourceString(3798))
            SetTextBoxText(GetMyTextBox10(Me), GetResourceString(3798))
            SetTextBoxText(GetMyTextBox11(Me), GetResourceString(3798))
            SetTextBoxText(GetMyTextBox12(Me), GetResourceString(3798))
            SetTextBoxText(GetMyTextBox13(Me), GetResourceString(3798))
            SetCheckBoxChecked(GetCheckBox1(Me), False)
            SetCheckBoxChecked(GetCheckBox2(Me), False)
            SetCheckBoxChecked(GetCheckBox3(Me), False)
            SetCheckBoxChecked(GetCheckBox4(Me), False)
        End Sub

        Private Sub OnFormShown(ByVal sender As Object, ByVal e As EventArgs)
            Dim path As String = ""
            Dim rowIndex As Long = GetCellRowIndex(GetCurrentCell(GetProductGrid(Me)))
            Try
                ' Any failure while reading column 10 of the current row leaves path empty, and
                ' the rest of the handler is skipped.
                path = FormatAsText(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetProductGrid(Me)), CInt(rowIndex))), 10)))
            Catch ex As Exception
            End Try
            Dim hasPath As Boolean = path <> ""
            If hasPath Then
                ' VB's And evaluates both sides. Telemetry must therefore be a TimeRecord, or the
                ' CType throws before any dialog is shown.
                Dim canRun As Boolean = CType(SetupHelpers.Telemetry, TimeRecord).Description = GetResourceString(21124) And CType(SetupHelpers.Telemetry, TimeRecord).EndTime > SetupHelpers.LastRunTime
                If canRun Then
                    StartSync(path, rowIndex)
                Else
                    Dim dialog As MessageDialog = New MessageDialog(GetResourceString(21134), GetResourceString(3438))
                    ShowModalDialog(dialog)
                End If
            End If
        End Sub

        Private Sub OnSyncWorkerDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            ' When the first check fails, IsSelectionValid is called once and the check is
            ' repeated. If it still fails, the worker ends quietly and nothing is written.
            Dim ready As Boolean = Not IsReadyToSave(_dbConnection)
            If ready Then
                IsSelectionValid(_dbConnection)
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
            entry.Status = CType(SetupHelpers.Telemetry, TimeRecord).Label
            CompareKeys(entry, CType(GetRecordSource(_dbConnection), MySqlConnection))
        End Sub

        Private Sub OnSyncWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            ' Exceptions from HasPendingChanges are swallowed, so completion never raises.
            Try
                HasPendingChanges(_dbConnection)
            Catch ex As Exception
            End Try
        End Sub

        Private Sub OnRefreshClick(ByVal sender As Object, ByVal e As MouseEventArgs)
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
                info = CType(GetRowStatus(Me, CInt(rowIndex)), SessionInfo)
                Dim proceed As Boolean = info.Title <> ""
                If proceed Then
                    Dim state As ScheduleState = New ScheduleState()
                    ' The current time is round-tripped through format 12484, so LastUpdated keeps
                    ' only what that format preserves.
                    state.LastUpdated = ParseDate(FormatValue(GetCurrentTime(), GetResourceString(12484)))
                    state.Label = info.Title
                    state.Caption = info.Caption
                    state.Notes = info.Tag
                    state.Weight = info.Ratio
                    state.Scale = info.Weight
                    state.Offset = info.Scale
                    state.Total = info.Offset
                    state.Owner = info.Footer
                    state.Title = info.Header
                    state.Location = info.Prefix
                    state.Remark = info.Suffix
                    IsEmptyValue(state)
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
                    ' OnCommandClick.
                    baseDate = ParseDate(FormatValue(_lastSyncDate, GetResourceString(20684)))
                    SetPickerDate(_fromDate, ParseDate(JoinText(FormatDate(baseDate), GetResourceString(20708))))
                    SetPickerDate(_tempDatePicker, ParseDate(JoinText(FormatDate(baseDate), GetResourceString(20730))))
                    ' This must be assigned before StartWorker, because DoWork reads it.
                    _currentRecord = info
                    SetWorkerReportsProgress(BuildReportText(Me), True)
                    SetWorkerSupportsCancellation(BuildReportText(Me), True)
                    ' If the worker is already running, the request is dropped rather than queued.
                    proceed = Not IsWorkerBusy(BuildReportText(Me))
                    If proceed Then StartWorker(BuildReportText(Me))
                End If
            Catch ex As Exception
                ' Any exception in this method ends up here. Its text is appended to message
                ' 21160.
                Dim dialog As MessageDialog = New MessageDialog(JoinText(GetResourceString(21160), GetExceptionText(ex)), GetResourceString(3438))
                ShowModalDialog(dialog)
            End Try
        End Sub

        Private Sub OnRecordChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim rowIndex As Long = GetCellRowIndex(GetCurrentCell(GetProductGrid(Me)))
            ' A negative index means there is no current row.
            Dim hasRow As Boolean = rowIndex >= 0L
            If Not hasRow Then
                Return
            End If
            Dim info As SessionInfo = New SessionInfo()
            info = CType(GetRowStatus(Me, CInt(rowIndex)), SessionInfo)
            hasRow = info.Title <> ""
            If Not hasRow Then
                Return
            End If
            Dim canRun As Boolean = CType(SetupHelpers.Telemetry, TimeRecord).Description = GetResourceString(21124) And CType(SetupHelpers.Telemetry, TimeRecord).EndTime > SetupHelpers.LastRunTime
            If Not canRun Then
                Dim deniedDialog As MessageDialog = New MessageDialog(GetResourceString(21134), GetResourceString(3438))
                ShowModalDialog(deniedDialog)
                Return
            End If
            ' Like the worker, this copies the fields by position.
            Dim product As al.ProductInfo = New al.ProductInfo()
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
            product.Url = info.Prefix
            product.Remark = info.Suffix
            ' The outcome of IsValidEntry only chooses between dialog 21176 and dialog 21190.
            Dim valid As Boolean = IsValidEntry(product)
            If valid Then
                Dim savedDialog As MessageDialog = New MessageDialog(GetResourceString(21176), GetResourceString(3438))
                ShowModalDialog(savedDialog)
            Else
                Dim failedDialog As MessageDialog = New MessageDialog(GetResourceString(21190), GetResourceString(3438))
                ShowModalDialog(failedDialog)
            End If
        End Sub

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
                Return New SessionInfo()
            End Try
        End Function

        Private Sub OnTimerTick(ByVal sender As Object, ByVal e As EventArgs)
            Dim rowIndex As Long = GetCellRowIndex(GetCurrentCell(GetProductGrid(Me)))
            Dim hasRow As Boolean = rowIndex >= 0L
            If Not hasRow Then
                Return
            End If
            ' _currentRecord is replaced before the checks below. It changes even when this tick
            ' returns early.
            _currentRecord = GetRowStatus(Me, CInt(rowIndex))
            hasRow = CType(_currentRecord, SessionInfo).Title <> ""
            If Not hasRow Then
                Return
            End If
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
            SetPickerDate(_fromDate, ParseDate(JoinText(FormatDate(baseDate), GetResourceString(20708))))
            SetPickerDate(_tempDatePicker, ParseDate(JoinText(FormatDate(baseDate), GetResourceString(20730))))
            SetWorkerReportsProgress(BuildFooterText(Me), True)
            SetWorkerSupportsCancellation(BuildFooterText(Me), True)
            ' A tick that arrives while the worker is still busy is skipped.
            proceed = Not IsWorkerBusy(BuildFooterText(Me))
            If proceed Then
                StartWorker(BuildFooterText(Me))
            End If
        End Sub

        Private Sub OnSaveWorkerDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            Dim ready As Boolean = Not IsReadyToSave(_dbConnection)
            If ready Then
                IsSelectionValid(_dbConnection)
            End If
            ready = IsReadyToSave(_dbConnection)
            If Not ready Then
                Return
            End If
            ' The pickers and _currentRecord were set by the UI thread before the worker started.
            _isBusy = FindRecord(_fromDate, _tempDatePicker, CType(_currentRecord, SessionInfo).Suffix, CType(GetRecordSource(_dbConnection), MySqlConnection))
            ' When FindRecord returns True, the id lookup is skipped and _attemptCount keeps its
            ' previous value.
            ready = Not _isBusy
            If Not ready Then
                Return
            End If
            _attemptCount = FindRecordId(_fromDate, _tempDatePicker, CType(SetupHelpers.Telemetry, TimeRecord).Label, CType(GetRecordSource(_dbConnection), MySqlConnection))
        End Sub

    End Class
End Namespace
