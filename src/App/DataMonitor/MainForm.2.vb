Imports System.ComponentModel
Imports MySql.Data.MySqlClient

Namespace App.DataMonitor
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
            ' Clears IsRunning on the shell form so it can tell this screen has closed.
            CType(ReadOwnerForm(ReadSharedInstance()), x.AppShell).IsRunning = False
        End Sub

        Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As EventArgs)
            Dim startDate As DateTime
            ' This must run before any load, because RefreshData and the background fetch read
            ' _dbConnection.
            ApplyPanelItem(_dbConnection, Maintenance.SetupHelpers.SessionCache)
            InvokeInitializeFormState(Me)
            ' Stores the header height and row height as they are before InvokeRefreshFormState
            ' runs.
            _pageIndex = ReadColumnHeadersHeight(ReadGrid(Me))
            _pageIndex2 = ReadRowHeight(ReadRowTemplate(ReadGrid(Me)))
            InvokeRefreshFormState(Me)
            ' The picker value is formatted and parsed back, so both pickers start from the same
            ' date. Only the text appended to it differs.
            startDate = CDate(Format(ReadPickerValue(ReadDateTimePicker1(Me)), CStr(LoadString(20684))))
            SetPickerValue(ReadDateTimePicker1(Me), CDate(startDate & CStr(LoadString(20708))))
            SetPickerValue(ReadDateTimePicker2(Me), CDate(startDate & CStr(LoadString(20730))))
        End Sub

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

        Private Sub HandleRowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs)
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

        Private Sub HandleRowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs)
            Dim col As New DataGridViewTextBoxColumn
            Dim number As Integer
            For i As Integer = 0 To ReadRowCount(ReadRows(ReadGrid(Me))) - 2
                number = i + 1
                SetCellValue(ReadHeaderCell(ReadRowAt(ReadRows(ReadGrid(Me)), i)), number.ToString())
            Next
        End Sub

        Private Sub ValidatePageBounds(ByVal sender As Object, ByVal e As EventArgs)
            Try
                ' With nothing selected, reading selected row 0 throws, and the empty Catch
                ' ignores it.
                Dim bAllSelect As Boolean = ReadBandIndex(ReadSelectedRowAt(ReadSelectedRows(ReadGrid(Me)), 0)) = ReadRowCount(ReadRows(ReadGrid(Me))) - 1
                If bAllSelect Then
                    ClearGridSelection(ReadGrid(Me))
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub UpdateRowValues()
            Dim rowHeight, headerHeight, lastIndex As Integer
            headerHeight = ReadColumnHeadersHeight(ReadGrid(Me))
            rowHeight = ReadRowHeight(ReadRowTemplate(ReadGrid(Me)))
            ' The table is refreshed before lastIndex is read, so the fill math uses the row count
            ' it ends with.
            CallByName(CallByName(ReadGridDataSource(ReadGrid(Me)), CStr(LoadString(20890)), CallType.Get), CStr(LoadString(8810)), CallType.Method, Nothing, Nothing, "")
            lastIndex = ReadRowTotal(ReadGrid(Me)) - 1
            Try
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
                        SetRowHeight(ReadRowAt(ReadRows(ReadGrid(Me)), lastIndex), ReadControlHeight(ReadGrid(Me)) - headerHeight - (ReadRowTotal(ReadGrid(Me)) - 1) * rowHeight)
                        SetRowReadOnly(ReadRowAt(ReadRows(ReadGrid(Me)), lastIndex), True)
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub BindDataSource(ByVal table As DataTable, ByVal e As EventArgs)
            ClearColumns(ReadColumns(ReadGrid(Me)))
            SetGridDataSource(ReadGrid(Me), table)
        End Sub

        Private Sub ShowStatusMessage(ByVal sender As Object, ByVal e As EventArgs)
            InvokeApplyFilterText(Me, LoadString(20902))
        End Sub

        Public Sub RefreshData(ByVal action As String)
            Dim pageCount, itemIndex As Integer
            Dim dt As DataTable
            Dim page, pageSize As Integer
            Dim command As String
            If Not InvokeIsFilterValid(Me) Then
                Return
            End If
            ' Stops when the panel is already ready. Loading continues only if ReadPanelActive
            ' makes it ready.
            If ReadPanelReady(_dbConnection) Then
                Return
            End If
            If Not ReadPanelReady(_dbConnection) Then
                ReadPanelActive(_dbConnection)
            End If
            If ReadPanelReady(_dbConnection) Then
                Try
                    _elapsedTicks = 0
                    itemIndex = 0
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
                        page = CInt(ReadLabelText(ReadPageCountLabel(Me)))
                    ElseIf command = CStr(LoadString(20932)) Then
                        page = CInt(ReadTextBoxText(ReadPageTextBox(Me)))
                    End If
                    dt = ai.DataAccess2.QueryPage(page, pageSize, pageCount, itemIndex, _filterText, CType(ReadPanelKey(_dbConnection), MySqlConnection))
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
                        SetButtonEnabled(ReadPreviousButton(Me), True)
                        SetButtonEnabled(ReadGoButton(Me), True)
                        SetButtonEnabled(ReadNextButton(Me), True)
                    End If
                    ' Old columns are removed so the grid builds them from the new view.
                    ClearColumns(ReadColumns(ReadGrid(Me)))
                    SetGridDataSource(ReadGrid(Me), ReadDefaultView(dt))
                    SetTextBoxText(ReadPageTextBox(Me), page.ToString())
                    SetLabelText(ReadPageCountLabel(Me), pageCount.ToString())
                Catch ex As Exception
                End Try
                Try
                    ' This has its own Try, so it runs even when the load above failed.
                    ReadPanelLocked(_dbConnection)
                Catch ex As Exception
                End Try
            End If
        End Sub

        Private Sub ShowConnectionWarning(ByVal sender As Object, ByVal e As EventArgs)
            InvokeApplyFilterText(Me, LoadString(20910))
        End Sub

        Private Sub ShowCompletionNotice(ByVal sender As Object, ByVal e As EventArgs)
            InvokeApplyFilterText(Me, LoadString(20932))
        End Sub

        Private Sub BuildFilterFromSelection(ByVal sender As Object, ByVal e As MouseEventArgs)
            Dim rtitle As MessageDialogs.MessageDialog
            Dim startDate As DateTime
            Dim bFlag As Boolean
            bFlag = Not InvokeIsFilterValid(Me)
            If bFlag Then
                Return
            End If
            bFlag = ReadPanelReady(_dbConnection)
            If bFlag Then
                Return
            End If
            startDate = ReadPickerValue(ReadDateTimePicker1(Me))
            ' Rejects a start after the end, or an end more than 10 days after the start. If the
            ' end is exactly start + 10 days, it is accepted.
            bFlag = startDate.AddDays(10) < ReadPickerValue(ReadDateTimePicker2(Me)) Or ReadPickerValue(ReadDateTimePicker1(Me)) > ReadPickerValue(ReadDateTimePicker2(Me))
            If bFlag Then
                rtitle = New MessageDialogs.MessageDialog(CStr(LoadString(20950)), CStr(LoadString(3438)))
                ShowFormDialog(rtitle)
                Return
            End If
            _filterText = ""
            _elapsedTicks = 0
            _filterText = CStr(LoadString(22854)) & CStr(Format(ReadPickerValue(ReadDateTimePicker1(Me)), CStr(LoadString(12484)))) & CStr(LoadString(12730)) & CStr(Format(ReadPickerValue(ReadDateTimePicker2(Me)), CStr(LoadString(12484)))) & CStr(LoadString(21028))
            SetWorkerReportsProgress(ReadDesignerData(Me), True)
            SetWorkerSupportsCancellation(ReadDesignerData(Me), True)
            ' A click while the worker is busy only updates the filter text. The current run keeps
            ' going.
            bFlag = Not ReadWorkerIsBusy(ReadDesignerData(Me))
            If bFlag Then
                SetIndicatorVisible(ReadBusyIndicator(Me), True)
                StartWorker(ReadDesignerData(Me))
            End If
        End Sub

        ''' <summary>
        ''' Runs on the worker thread and always fetches page 1.
        ''' </summary>
        Private Sub RunBackgroundFetch(ByVal sender As Object, ByVal e As DoWorkEventArgs)
            Dim bFlag As Boolean
            bFlag = Not ReadPanelReady(_dbConnection)
            If bFlag Then
                ReadPanelActive(_dbConnection)
            End If
            bFlag = ReadPanelReady(_dbConnection)
            If Not bFlag Then
                Return
            End If
            _itemIndex = 0
            _currentPage = 1
            _fetchedCount = 0
            _intervalMs = ToIntValue(1000)
            ' The query runs on the worker thread. Only the binding goes through InvokeOnControl,
            ' which puts the grid change on the UI thread.
            InvokeOnControl(Me, New EventHandler(AddressOf BindDataSource), New Object() {ai.DataAccess2.QueryPage(_currentPage, _intervalMs, _fetchedCount, _itemIndex, _filterText, CType(ReadPanelKey(_dbConnection), MySqlConnection))})
        End Sub

    End Class
End Namespace
