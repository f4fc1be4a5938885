' Shows query results in a paged grid. A query click builds a date-range filter from the two
' pickers and starts a background worker. The worker fetches page 1 and hands the table back to
' the UI thread for binding. The completion handler then sets the page box, the total-pages label
' and three buttons, and resizes the trailing row. Navigation clicks call LoadProductPage with a
' mode string that chooses the page. _filterText is set only by the query click and is read by
' both paged fetches, so paging keeps the last query's range. The last grid row is a read-only
' filler that takes up leftover height, so numbering and selection skip it.
Imports System.ComponentModel

Namespace App.Forms2
    Partial Friend Class MainForm
        Inherits Form

        Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
            ' Clears the open-view flag on the host shell when this form closes. The cast assumes
            ' the host form is an AppShell; any other host type throws here.
            DirectCast(GetMainHostForm(GetAppHost()), Global.MainWindow.AppShell).Forms2ViewOpened = False
        End Sub

        Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            ' The row and header heights saved below go into fields. FitLastRow reads both values
            ' again from the grid rather than using these fields.
            Dim pickedDate As DateTime
            InvokeInitialLoad(Me)
            _headerHeight = GetColumnHeadersHeight(GetDataGridView(Me))
            _rowHeight = GetRowHeight(GetRowTemplate(GetDataGridView(Me)))
            ApplyRowLayout(Me)
            ' Formatting the start picker's value and parsing it back gives a date normalised by
            ' that format. Both pickers are then set from this one value, each with its own
            ' appended suffix.
            pickedDate = ToDateValue(FormatValue(GetDateTimePickerValue(GetStartDatePicker(Me)), GetResourceString(20684)))
            SetPickerValue(GetStartDatePicker(Me), ToDateValue(ConcatStrings(ToStringValue(pickedDate), GetResourceString(20708))))
            SetPickerValue(GetEndDatePicker(Me), ToDateValue(ConcatStrings(ToStringValue(pickedDate), GetResourceString(20730))))
        End Sub

        Private Sub PopulateHeaders()
            ' Unbinds the grid before adding columns by hand, so that bound columns and these
            ' fixed columns never exist together.
            ClearColumns(GetColumns(GetDataGridView(Me)))
            SetGridDataSource(GetDataGridView(Me), Nothing)
            ' Adds eleven columns named "0" to "10", each with a header text taken from the
            ' resources.
            AddColumn(GetColumns(GetDataGridView(Me)), IntToString(0), GetResourceString(21480))
            AddColumn(GetColumns(GetDataGridView(Me)), IntToString(1), GetResourceString(20776))
            AddColumn(GetColumns(GetDataGridView(Me)), IntToString(2), GetResourceString(20788))
            AddColumn(GetColumns(GetDataGridView(Me)), IntToString(3), GetResourceString(20800))
            AddColumn(GetColumns(GetDataGridView(Me)), IntToString(4), GetResourceString(20812))
            AddColumn(GetColumns(GetDataGridView(Me)), IntToString(5), GetResourceString(20820))
            AddColumn(GetColumns(GetDataGridView(Me)), IntToString(6), GetResourceString(20832))
            AddColumn(GetColumns(GetDataGridView(Me)), IntToString(7), GetResourceString(21290))
            AddColumn(GetColumns(GetDataGridView(Me)), IntToString(8), GetResourceString(20854))
            AddColumn(GetColumns(GetDataGridView(Me)), IntToString(9), GetResourceString(20866))
            AddColumn(GetColumns(GetDataGridView(Me)), IntToString(10), GetResourceString(20878))
        End Sub

        Private Sub HandleRowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
            ' Numbers row headers from 1 but stops before the last row, which is the filler row
            ' sized by FitLastRow. With zero or one row nothing is numbered.
            For i As Integer = 0 To GetRowCount(GetRows(GetDataGridView(Me))) - 2
                SetCellValue(GetHeaderCell(GetRowAt(GetRows(GetDataGridView(Me)), i)), (i + 1).ToString())
            Next
        End Sub

        Private Sub HandleRowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
            ' Renumbers after a removal so the header numbers stay 1..n with no gaps. As in
            ' HandleRowsAdded, the last row gets no number.
            For i As Integer = 0 To GetRowCount(GetRows(GetDataGridView(Me))) - 2
                SetCellValue(GetHeaderCell(GetRowAt(GetRows(GetDataGridView(Me)), i)), (i + 1).ToString())
            Next
        End Sub

        Private Sub HandleSelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.SelectionChanged
            Try
                ' Reads only the first selected row. If it is the filler row, the whole selection
                ' is cleared. With nothing selected, index 0 throws and the catch turns the
                ' handler into a no-op.
                If GetBandIndex(GetSelectedRowAt(GetSelectedRows(GetDataGridView(Me)), 0)) = GetRowCount(GetRows(GetDataGridView(Me))) - 1 Then
                    ClearGridSelection(GetDataGridView(Me))
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Sizes the trailing row to fill the grid. For example, with a control height of 400,
        ''' header 30, row height 22 and 5 rows: 30 + 4*22 = 118 fits, so the last row gets 400 - 30
        ''' - 88 = 282. With 20 rows, 30 + 19*22 = 448 exceeds 400, so the last row shrinks to 10.
        ''' Any exception, including one from an empty grid where lastIndex is -1, is swallowed and
        ''' leaves the row sizes unchanged.
        ''' </summary>
        Private Sub FitLastRow()
            Dim rowHeight As Integer
            Dim headerHeight As Integer
            Dim lastIndex As Integer
            headerHeight = GetColumnHeadersHeight(GetDataGridView(Me))
            rowHeight = GetRowHeight(GetRowTemplate(GetDataGridView(Me)))
            Try
                ' Late-bound call on a member of the grid's data source, passing Nothing and an
                ' empty string. It runs before rows are counted, so the count used below reflects
                ' its effect.
                LateCallMember(LateGetMember(GetGridDataSource(GetDataGridView(Me)), Nothing, GetResourceString(20890), New Object() {}, Nothing, Nothing, Nothing), Nothing, GetResourceString(8810), New Object() {Nothing, ""}, Nothing, Nothing, Nothing, True)
                lastIndex = GetGridRowCount(GetDataGridView(Me)) - 1
                If lastIndex = 0 Then
                    ' With a single row there are no data rows above it. The row therefore takes
                    ' the whole height below the header and becomes read-only.
                    SetRowHeight(GetRowAt(GetRows(GetDataGridView(Me)), lastIndex), GetControlHeight(GetDataGridView(Me)) - headerHeight - (GetGridRowCount(GetDataGridView(Me)) - 1) * rowHeight)
                    SetRowReadOnly(GetRowAt(GetRows(GetDataGridView(Me)), lastIndex), True)
                Else
                    ' The row before the new filler may have been the filler on an earlier pass.
                    ' It is returned to normal height and made editable again.
                    SetRowReadOnly(GetRowAt(GetRows(GetDataGridView(Me)), lastIndex - 1), False)
                    SetRowHeight(GetRowAt(GetRows(GetDataGridView(Me)), lastIndex - 1), rowHeight)
                    If headerHeight + (GetGridRowCount(GetDataGridView(Me)) - 1) * rowHeight > GetControlHeight(GetDataGridView(Me)) Then
                        SetRowHeight(GetRowAt(GetRows(GetDataGridView(Me)), lastIndex), 10)
                        SetRowReadOnly(GetRowAt(GetRows(GetDataGridView(Me)), lastIndex), True)
                    Else
                        SetRowHeight(GetRowAt(GetRows(GetDataGridView(Me)), lastIndex), GetControlHeight(GetDataGridView(Me)) - headerHeight - (GetGridRowCount(GetDataGridView(Me)) - 1) * rowHeight)
                        SetRowReadOnly(GetRowAt(GetRows(GetDataGridView(Me)), lastIndex), True)
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub OnDataSourceEvent(ByVal sender As Object, ByVal e As EventArgs)
            ' Receives the table that the worker passed through InvokeOnControl. The sender
            ' argument carries the table, so the cast depends on that call order.
            BindDataTable(DirectCast(sender, DataTable), e)
        End Sub

        Private Sub BindDataTable(ByVal table As DataTable, ByVal e As EventArgs)
            ' Clears columns before binding so the grid builds its columns again from the new
            ' table's schema.
            ClearColumns(GetColumns(GetDataGridView(Me)))
            SetGridDataSource(GetDataGridView(Me), table)
        End Sub

        Private Sub HandlePreviousPageClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
            ' Sends the same string that LoadProductPage treats as one page back.
            InvokeLoadProductPage(Me, GetResourceString(20902))
        End Sub

        Public Sub LoadProductPage(ByVal mode As String)
            Dim totalPages As Integer
            Dim recordCount As Integer
            Dim table As DataTable
            Dim page As Integer
            Dim pageSize As Integer
            Dim command As String
            Try
                ' Page-number modes: one reads the page box plus one, another the page box minus
                ' one, another the footer label (the total page count), and another the page box
                ' as typed. Any other mode string leaves the page at 1.
                _elapsedTicks = 0
                recordCount = 0
                page = 1
                totalPages = 0
                pageSize = ToInt32Value(2000)
                command = mode
                If CompareStrings(command, GetResourceString(20910), False) = 0 Then
                    page = ParseInt(GetTextBoxText(GetInputTextBox(Me))) + 1
                ElseIf CompareStrings(command, GetResourceString(20902), False) = 0 Then
                    page = ParseInt(GetTextBoxText(GetInputTextBox(Me))) - 1
                ElseIf CompareStrings(command, GetResourceString(20922), False) = 0 Then
                    page = ParseInt(GetLabelText(GetFooterLabel(Me)))
                ElseIf CompareStrings(command, GetResourceString(20932), False) = 0 Then
                    page = ParseInt(GetTextBoxText(GetInputTextBox(Me)))
                End If

                ' Only the local page and totalPages are used here. _currentPage and _pageCount
                ' keep the values set by the worker.
                table = Global.Database.OleDbDataHelper.GetPagedTable(page, pageSize, totalPages, recordCount, _filterText)

                ' Button rules: all three are disabled when the table is empty or there is one
                ' page. The first button is disabled on page 1 and the third on the last page. The
                ' second is enabled whenever more than one page exists.
                If GetDataRowCount(GetTableRows(table)) = 0 OrElse totalPages = 1 Then
                    SetControlEnabled(GetFirstButton(Me), False)
                    SetControlEnabled(GetSecondButton(Me), False)
                    SetControlEnabled(GetThirdButton(Me), False)
                ElseIf page = 1 Then
                    SetControlEnabled(GetFirstButton(Me), False)
                    SetControlEnabled(GetSecondButton(Me), True)
                    SetControlEnabled(GetThirdButton(Me), True)
                ElseIf page = totalPages Then
                    SetControlEnabled(GetFirstButton(Me), True)
                    SetControlEnabled(GetSecondButton(Me), True)
                    SetControlEnabled(GetThirdButton(Me), False)
                Else
                    SetControlEnabled(GetFirstButton(Me), True)
                    SetControlEnabled(GetSecondButton(Me), True)
                    SetControlEnabled(GetThirdButton(Me), True)
                End If

                ClearColumns(GetColumns(GetDataGridView(Me)))
                ' Binds the table's default view, whereas the worker path binds the table itself.
                SetGridDataSource(GetDataGridView(Me), GetDefaultView(table))
                ' Writes the page number actually loaded back into the box. The next relative move
                ' therefore starts from this page, not from whatever the user had typed.
                SetTextBoxText(GetInputTextBox(Me), page.ToString())
                SetLabelText(GetFooterLabel(Me), totalPages.ToString())
            Catch ex As Exception
            End Try
        End Sub

        Private Sub HandleNextPageClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
            InvokeLoadProductPage(Me, GetResourceString(20910))
        End Sub

        Private Sub HandleGoToPageClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
            InvokeLoadProductPage(Me, GetResourceString(20932))
        End Sub

        Private Sub HandleQueryClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CrystalButton1.MouseClick
            _filterText = ""
            _elapsedTicks = 0
            ' Builds the filter from resource fragments placed around the two picker dates, each
            ' formatted with the same format string. The result replaces any earlier filter.
            _filterText = ConcatAll(New String() {CStr(GetResourceString(21492)), CStr(FormatValue(GetDateTimePickerValue(GetStartDatePicker(Me)), GetResourceString(12484))), CStr(GetResourceString(14628)), CStr(FormatValue(GetDateTimePickerValue(GetEndDatePicker(Me)), GetResourceString(12484))), CStr(GetResourceString(14646))})
            SetWorkerReportsProgress(GetBackgroundWorker(Me), True)
            SetWorkerSupportsCancellation(GetBackgroundWorker(Me), True)
            ' A click while the worker is busy is ignored. The new filter is still stored, though,
            ' and later page loads will use it.
            If Not IsWorkerBusy(GetBackgroundWorker(Me)) Then
                SetVisible(GetProgressBar(Me), True)
                RunWorker(GetBackgroundWorker(Me))
            End If
        End Sub

        Private Sub HandleDoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            ' Resets the shared paging fields that HandleWorkCompleted reads once the worker
            ' finishes.
            _recordCount = 0
            _currentPage = 1
            _pageCount = 0
            _pageSize = ToInt32Value(2000)
            ' Runs on the worker thread and always loads page 1. Binding is passed back to the
            ' control's thread through InvokeOnControl.
            InvokeOnControl(Me, New EventHandler(AddressOf OnDataSourceEvent), New Object() {Global.Database.OleDbDataHelper.GetPagedTable(_currentPage, _pageSize, _pageCount, _recordCount, _filterText), EventArgs.Empty})
        End Sub

        Private Sub HandleWorkCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
            Try
                SetTextBoxText(GetInputTextBox(Me), _currentPage.ToString())
                SetLabelText(GetFooterLabel(Me), _pageCount.ToString())
                ' Judges emptiness by the grid's row count rather than by the table, and uses the
                ' same button rules as LoadProductPage.
                If GetRowCount(GetRows(GetDataGridView(Me))) = 0 OrElse _pageCount = 1 Then
                    SetControlEnabled(GetFirstButton(Me), False)
                    SetControlEnabled(GetSecondButton(Me), False)
                    SetControlEnabled(GetThirdButton(Me), False)
                ElseIf _currentPage = 1 Then
                    SetControlEnabled(GetFirstButton(Me), False)
                    SetControlEnabled(GetSecondButton(Me), True)
                    SetControlEnabled(GetThirdButton(Me), True)
                ElseIf _currentPage = _pageCount Then
                    SetControlEnabled(GetFirstButton(Me), True)
                    SetControlEnabled(GetSecondButton(Me), True)
                    SetControlEnabled(GetThirdButton(Me), False)
                Else
                    SetControlEnabled(GetFirstButton(Me), True)
                    SetControlEnabled(GetSecondButton(Me), True)
                    SetControlEnabled(GetThirdButton(Me), True)
                End If
            Catch ex As Exception
            End Try
            ' Runs after the try block, so the filler row is resized and the progress bar is
            ' hidden even if updating the page text or buttons throws.
            InvokeFitLastRow(Me)
            SetVisible(GetProgressBar(Me), False)
        End Sub

    End Class
End Namespace
