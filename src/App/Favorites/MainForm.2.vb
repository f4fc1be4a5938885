Imports MySql.Data.MySqlClient
Imports DataAccess
Imports MessageDialogs
Imports Maintenance

Namespace App.Favorites
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
            ' Clears the unsaved-change flag on the startup form when this window closes.
            CType(GetStartupForm(GetConfigValue()), AppShell).ChangeWithSave = False
        End Sub

        Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim today As DateTime
            ApplyEntry(_connection, SetupHelpers.SessionCache)
            InvokeFormStep(Me)
            ' The header and template row heights are stored at load time.
            _retryCount = GetColumnHeaderHeight(GetDataGridView1(Me))
            _columnCount = GetRowHeight(GetRowTemplate(GetDataGridView1(Me)))
            RunFormRefresh(Me)
            today = ParseDate(FormatText(GetPickerDate(GetDateTimePicker1(Me)), ResolveProductItem(20684)))
            SetPickerDate(GetDateTimePicker1(Me), ParseDate(JoinText(FormatDate(today), ResolveProductItem(20708))))
            SetPickerDate(GetDateTimePicker2(Me), ParseDate(JoinText(FormatDate(today), ResolveProductItem(20730))))
        End Sub

        Private Sub SetupColumns()
            ' Columns and data source are cleared first so no bound columns remain beside the
            ' twelve indexed ones.
            ClearGridColumns(GetGridColumns(GetDataGridView1(Me)))
            SetGridDataSource(GetDataGridView1(Me), Nothing)
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), FormatInteger(0), ResolveProductItem(20752))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), FormatInteger(1), ResolveProductItem(20764))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), FormatInteger(2), ResolveProductItem(20776))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), FormatInteger(3), ResolveProductItem(20788))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), FormatInteger(4), ResolveProductItem(20800))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), FormatInteger(5), ResolveProductItem(20812))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), FormatInteger(6), ResolveProductItem(20820))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), FormatInteger(7), ResolveProductItem(20832))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), FormatInteger(8), ResolveProductItem(20842))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), FormatInteger(9), ResolveProductItem(20854))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), FormatInteger(10), ResolveProductItem(20866))
            AddGridColumn(GetGridColumns(GetDataGridView1(Me)), FormatInteger(11), ResolveProductItem(20878))
        End Sub

        Private Sub HandleRowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)
            Dim column As New DataGridViewTextBoxColumn()
            ' Numbers row headers from 1 and stops at Count - 2, so the last grid row never gets a
            ' number; with fewer than two rows the loop does not run.
            For i As Integer = 0 To GetGridRowCount(GetGridRows(GetDataGridView1(Me))) - 2
                SetCellValue(GetRowHeaderCell(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), i)), (i + 1).ToString())
            Next
        End Sub

        Private Sub HandleRowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs)
            Dim column As New DataGridViewTextBoxColumn()
            ' Renumbers after a removal using the same rule as for added rows, so the headers stay
            ' a gapless 1..n sequence.
            For i As Integer = 0 To GetGridRowCount(GetGridRows(GetDataGridView1(Me))) - 2
                SetCellValue(GetRowHeaderCell(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), i)), (i + 1).ToString())
            Next
        End Sub

        Private Sub ValidateRows(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                ' A selection on the last row is cleared, so that row cannot stay selected; any
                ' exception here is swallowed.
                If GetBandIndex(GetSelectedRowAt(GetSelectedRows(GetDataGridView1(Me)), 0)) = GetGridRowCount(GetGridRows(GetDataGridView1(Me))) - 1 Then
                    ClearGridSelection(GetDataGridView1(Me))
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' The last row fills the space left under the other rows and is kept read-only; the row
        ''' before it is reset to normal height and made editable again.
        ''' </summary>
        Private Sub ApplyCellValues()
            Dim rowHeight As Integer
            Dim headerHeight As Integer
            Dim lastIndex As Integer
            headerHeight = GetColumnHeaderHeight(GetDataGridView1(Me))
            rowHeight = GetRowHeight(GetRowTemplate(GetDataGridView1(Me)))
            LateCallMember(LateGetMember(GetGridDataSource(GetDataGridView1(Me)), Nothing, ResolveProductItem(20890), New Object() {}, Nothing, Nothing, Nothing), Nothing, ResolveProductItem(8810), New Object() {Nothing, ""}, Nothing, Nothing, Nothing, True)
            lastIndex = GetGridRowTotal(GetDataGridView1(Me)) - 1
            Try
                If lastIndex = 0 Then
                    ' With header 25, row height 22 and control height 300, a single row gets 300
                    ' - 25 - 0 * 22 = 275 pixels.
                    SetRowHeight(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), lastIndex), GetControlHeight(GetDataGridView1(Me)) - headerHeight - (GetGridRowTotal(GetDataGridView1(Me)) - 1) * rowHeight)
                    SetRowReadOnly(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), lastIndex), True)
                Else
                    SetRowReadOnly(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), lastIndex - 1), False)
                    SetRowHeight(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), lastIndex - 1), rowHeight)
                    ' With header 25, row height 22 and 5 rows in a 300-pixel control, 25 + 4 * 22
                    ' = 113 fits, so the last row gets 300 - 113 = 187; if the other rows
                    ' overflow, it shrinks to a 10-pixel strip.
                    If headerHeight + (GetGridRowTotal(GetDataGridView1(Me)) - 1) * rowHeight > GetControlHeight(GetDataGridView1(Me)) Then
                        SetRowHeight(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), lastIndex), 10)
                        SetRowReadOnly(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), lastIndex), True)
                    Else
                        SetRowHeight(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), lastIndex), GetControlHeight(GetDataGridView1(Me)) - headerHeight - (GetGridRowTotal(GetDataGridView1(Me)) - 1) * rowHeight)
                        SetRowReadOnly(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), lastIndex), True)
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Has the EventHandler shape so it can be marshalled through an EventHandler delegate; the
        ''' table arrives in the sender slot.
        ''' </summary>
        Private Sub HandleDataSourceChanged(ByVal table As System.Data.DataTable, ByVal e As System.EventArgs)
            ClearGridColumns(GetGridColumns(GetDataGridView1(Me)))
            SetGridDataSource(GetDataGridView1(Me), table)
        End Sub

        Private Sub HandleReload(ByVal sender As Object, ByVal e As System.EventArgs)
            ApplyFilterText(Me, ResolveProductItem(20902))
        End Sub

        ''' <summary>
        ''' The mode picks the page: one past the text box, one before it, the total shown in
        ''' Label9, or the text box value itself. An unmatched mode loads page 1.
        ''' </summary>
        Public Sub ExecuteQuery(ByVal mode As String)
            Dim totalPages As Integer
            Dim totalRows As Integer
            Dim table As DataTable
            Dim pageIndex As Integer
            Dim pageSize As Integer

            If Not CheckFormState(Me) Then Return
            If CheckEntryValid(_connection) Then Return
            If Not CheckEntryValid(_connection) Then
                CheckEntryReady(_connection)
            End If
            If CheckEntryValid(_connection) Then
                Try
                    _lastRefreshTicks = 0
                    totalRows = 0
                    pageIndex = 1
                    totalPages = 0
                    pageSize = ConvertToInt(1000)
                    Select Case mode
                        Case CStr(ResolveProductItem(20910))
                            pageIndex = ParseInt(GetTextBoxText(GetTextBox1(Me))) + 1
                        Case CStr(ResolveProductItem(20902))
                            pageIndex = ParseInt(GetTextBoxText(GetTextBox1(Me))) - 1
                        Case CStr(ResolveProductItem(20922))
                            pageIndex = ParseInt(GetLabelText(GetLabel9(Me)))
                        Case CStr(ResolveProductItem(20932))
                            pageIndex = ParseInt(GetTextBoxText(GetTextBox1(Me)))
                    End Select
                    ' totalPages and totalRows are passed in at 0 and read back after this call to
                    ' set the buttons and the page label.
                    table = DatabaseHelper.FetchPagedTable(pageIndex, pageSize, totalPages, totalRows, _queryText, CType(GetEntryValue(_connection), MySqlConnection))
                    ' No rows or a single page disables all three paging buttons.
                    If GetTableRowCount(GetTableRows(table)) = 0 OrElse totalPages = 1 Then
                        SetControlEnabled(GetButton1(Me), False)
                        SetControlEnabled(GetButton2(Me), False)
                        SetControlEnabled(GetButton3(Me), False)
                    ElseIf pageIndex = 1 Then
                        SetControlEnabled(GetButton1(Me), False)
                        SetControlEnabled(GetButton2(Me), True)
                        SetControlEnabled(GetButton3(Me), True)
                    ElseIf pageIndex = totalPages Then
                        SetControlEnabled(GetButton1(Me), True)
                        SetControlEnabled(GetButton2(Me), True)
                        SetControlEnabled(GetButton3(Me), False)
                    Else
                        SetControlEnabled(GetButton1(Me), True)
                        SetControlEnabled(GetButton2(Me), True)
                        SetControlEnabled(GetButton3(Me), True)
                    End If
                    ' Columns are cleared before rebinding so the grid rebuilds them from the new
                    ' table.
                    ClearGridColumns(GetGridColumns(GetDataGridView1(Me)))
                    SetGridDataSource(GetDataGridView1(Me), GetTableView(table))
                    ' The page shown is written back so the next relative move counts from it.
                    SetTextBoxText(GetTextBox1(Me), pageIndex.ToString())
                    SetLabelText(GetLabel9(Me), totalPages.ToString())
                Catch ex As Exception
                End Try
                ' Kept in its own Try so it still runs when the fetch above fails.
                Try
                    CheckEntryLoaded(_connection)
                Catch ex As Exception
                End Try
            End If
        End Sub

        Private Sub HandleSecondAction(ByVal sender As Object, ByVal e As System.EventArgs)
            ApplyFilterText(Me, ResolveProductItem(20910))
        End Sub

        Private Sub HandleThirdAction(ByVal sender As Object, ByVal e As System.EventArgs)
            ApplyFilterText(Me, ResolveProductItem(20932))
        End Sub

        Private Sub HandleMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            Dim dialog As MessageDialog
            Dim startDate As DateTime

            If Not CheckFormState(Me) Then Return
            If CheckEntryValid(_connection) Then Return
            startDate = GetPickerDate(GetDateTimePicker1(Me))
            ' Accepts an end date from the start date up to ten days after it; an end 11 days
            ' after the start, or before the start, shows the message and loads nothing.
            If CompareDates(startDate.AddDays(10), GetPickerDate(GetDateTimePicker2(Me))) < 0 Or CompareDates(GetPickerDate(GetDateTimePicker1(Me)), GetPickerDate(GetDateTimePicker2(Me))) > 0 Then
                dialog = New MessageDialog(CStr(ResolveProductItem(20950)), CStr(ResolveProductItem(3438)))
                ShowFormDialog(dialog)
                Return
            End If
            _queryText = ""
            _lastRefreshTicks = 0
            ' Both dates use the same format string when joined into the query text the worker
            ' reads.
            _queryText = JoinTextArray(New String() {CStr(ResolveProductItem(20982)), CStr(FormatText(GetPickerDate(GetDateTimePicker1(Me)), ResolveProductItem(12484))), CStr(ResolveProductItem(12730)), CStr(FormatText(GetPickerDate(GetDateTimePicker2(Me)), ResolveProductItem(12484))), CStr(ResolveProductItem(21028))})
            SetWorkerReportsProgress(InvokeFormHelper(Me), True)
            SetWorkerSupportsCancel(InvokeFormHelper(Me), True)
            ' A click while a load is running starts nothing new; the progress control is shown
            ' just before the worker starts.
            If Not GetWorkerIsBusy(InvokeFormHelper(Me)) Then
                SetControlVisible(GetMyProgress1(Me), True)
                StartWorker(InvokeFormHelper(Me))
            End If
        End Sub

        ''' <summary>
        ''' Runs on the worker thread, so only the fetch happens here and the grid is bound on the
        ''' UI thread through InvokeOnControl.
        ''' </summary>
        Private Sub HandleBackgroundWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            If Not CheckEntryValid(_connection) Then
                CheckEntryReady(_connection)
            End If
            If CheckEntryValid(_connection) Then
                _refreshPhase = 0
                ' Every new range loads from page 1 in batches of 1000 rows.
                _loadState = 1
                _pendingCount = 0
                _batchSize = ConvertToInt(1000)
                InvokeOnControl(Me, New EventHandler(AddressOf HandleDataSourceChanged), New Object() {DatabaseHelper.FetchPagedTable(_loadState, _batchSize, _pendingCount, _refreshPhase, _queryText, CType(GetEntryValue(_connection), MySqlConnection))})
            End If
        End Sub
    End Class
End Namespace
