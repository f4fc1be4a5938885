' Drives a paged grid window over a MySQL-backed query: a date-range query fetches its first page
' on a BackgroundWorker, and the page buttons then fetch other pages synchronously through
' ExecuteQuery. Both paths share the _connection store, the _queryText built from the two date
' pickers and the page counters, and both close the store when they finish, so the entry points
' return early while it is open. After the worker's bind, the last grid row becomes a read-only
' filler that the row and selection handlers keep unnumbered and unselectable. The many Shared
' one-line helpers cast Object arguments to their real control or data types, so a wrong argument
' throws InvalidCastException at the call.
Imports MySql.Data.MySqlClient
Imports DataAccess
Imports MessageDialogs
Imports Maintenance

Namespace App.Favorites
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            ' Clears the page's opened flag on the startup form when this window closes.
            CType(GetStartupForm(GetMyForms()), Global.MainWindow.AppShell).FavoritesViewOpened = False
        End Sub

        ''' <summary>
        ''' Order matters: the store is configured before any query can open it, and the twelve
        ''' placeholder columns exist before the heights are cached and the last row is fitted. The
        ''' date then makes a round trip: picker 1's value is formatted with a resource format and
        ''' parsed back into today, and each picker is set to that day's text joined with its own
        ''' resource suffix and parsed again. Nothing here catches a parse failure.
        ''' </summary>
        Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
            Dim today As DateTime
            ConfigureStore(_connection, SetupHelpers.MySqlSettings)
            InvokeSetupColumns(Me)
            _headerHeight = GetColumnHeaderHeight(GetDataGridView1(Me))
            _rowHeight = GetRowHeight(GetRowTemplate(GetDataGridView1(Me)))
            InvokeFitLastRow(Me)
            today = ParseDate(FormatText(GetPickerDate(GetDateTimePicker1(Me)), ResolveProductItem(20684)))
            SetPickerDate(GetDateTimePicker1(Me), ParseDate(JoinText(FormatDate(today), ResolveProductItem(20708))))
            SetPickerDate(GetDateTimePicker2(Me), ParseDate(JoinText(FormatDate(today), ResolveProductItem(20730))))
        End Sub

        ''' <summary>
        ''' Builds twelve unbound columns whose names are their indexes as text, "0" to "11", with
        ''' resource headers. The data source is set to Nothing first, so the grid holds only these
        ''' manual columns until BindDataSource or ExecuteQuery clears them for a real result.
        ''' </summary>
        Private Sub SetupColumns()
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

        ''' <summary>
        ''' Numbers each row header from 1 and leaves the last row, which FitLastRow turns into the
        ''' filler, without a number; with 4 rows the headers read 1, 2, 3 and the fourth stays
        ''' blank. The loop runs to Count - 2, so with one row or none it does nothing.
        ''' </summary>
        Private Sub HandleRowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
            Dim column As New DataGridViewTextBoxColumn()
            For i As Integer = 0 To GetGridRowCount(GetGridRows(GetDataGridView1(Me))) - 2
                SetCellValue(GetRowHeaderCell(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), i)), (i + 1).ToString())
            Next
        End Sub

        ''' <summary>
        ''' Renumbers after a removal by the same rule as HandleRowsAdded, so the headers stay 1 to
        ''' Count - 1 without gaps.
        ''' </summary>
        Private Sub HandleRowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
            Dim column As New DataGridViewTextBoxColumn()
            For i As Integer = 0 To GetGridRowCount(GetGridRows(GetDataGridView1(Me))) - 2
                SetCellValue(GetRowHeaderCell(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), i)), (i + 1).ToString())
            Next
        End Sub

        ''' <summary>
        ''' Keeps the last row, the filler, from staying selected: if the first selected row is the
        ''' last one, the whole selection is cleared. With nothing selected, index 0 of SelectedRows
        ''' throws and the empty Catch ignores it.
        ''' </summary>
        Private Sub HandleSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
            Try
                If GetBandIndex(GetSelectedRowAt(GetSelectedRows(GetDataGridView1(Me)), 0)) = GetGridRowCount(GetGridRows(GetDataGridView1(Me))) - 1 Then
                    ClearGridSelection(GetDataGridView1(Me))
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Stretches the last row to fill the grid below the other rows and makes it read-only,
        ''' using the current header and template heights rather than the fields cached at load.
        ''' Example with grid height 400, header 25 and row height 22: with 11 rows the others take
        ''' 25 + 10 * 22 = 245, which is under 400, so the last row gets 400 - 25 - 220 = 155; with
        ''' 20 rows 25 + 19 * 22 = 443 exceeds 400, so the last row shrinks to 10.
        ''' </summary>
        Private Sub FitLastRow()
            Dim rowHeight As Integer
            Dim headerHeight As Integer
            Dim lastIndex As Integer
            headerHeight = GetColumnHeaderHeight(GetDataGridView1(Me))
            rowHeight = GetRowHeight(GetRowTemplate(GetDataGridView1(Me)))
            Try
                ' Calls a member by name through late binding on an object read from the grid's
                ' data source, passing Nothing and an empty string. If that throws, the Catch
                ' skips all the sizing below.
                LateCallMember(LateGetMember(GetGridDataSource(GetDataGridView1(Me)), Nothing, ResolveProductItem(20890), New Object() {}, Nothing, Nothing, Nothing), Nothing, ResolveProductItem(8810), New Object() {Nothing, ""}, Nothing, Nothing, Nothing, True)
                lastIndex = GetGridRowTotal(GetDataGridView1(Me)) - 1
                ' A single row is itself the filler and takes the whole height under the header.
                ' With no rows lastIndex is -1, the Else branch indexes row -1, which throws, and
                ' the Catch leaves the grid unchanged.
                If lastIndex = 0 Then
                    SetRowHeight(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), lastIndex), GetControlHeight(GetDataGridView1(Me)) - headerHeight - (GetGridRowTotal(GetDataGridView1(Me)) - 1) * rowHeight)
                    SetRowReadOnly(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), lastIndex), True)
                Else
                    ' Restores the row before the last to template height and makes it editable
                    ' again, undoing any filler sizing a previous call left on it.
                    SetRowReadOnly(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), lastIndex - 1), False)
                    SetRowHeight(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), lastIndex - 1), rowHeight)
                    ' When the rows above the last already overflow the grid, the filler gets a
                    ' fixed height of 10 instead of the negative remainder.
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
        ''' Shaped like an EventHandler so HandleBackgroundWork can wrap it and pass the fetched
        ''' table as the first argument through Control.Invoke. Clearing the columns first drops the
        ''' placeholder columns, or those of an earlier result, before the table is bound.
        ''' </summary>
        Private Sub BindDataSource(ByVal table As System.Data.DataTable, ByVal e As System.EventArgs)
            ClearGridColumns(GetGridColumns(GetDataGridView1(Me)))
            SetGridDataSource(GetDataGridView1(Me), table)
        End Sub

        ''' <summary>
        ''' Previous page: passes the mode key that ExecuteQuery matches to subtract one from the
        ''' page number in TextBox1.
        ''' </summary>
        Private Sub HandlePreviousPageClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
            InvokeExecuteQuery(Me, ResolveProductItem(20902))
        End Sub

        ''' <summary>
        ''' Fetches one page on the UI thread for the query last built by HandleQueryMouseUp, then
        ''' updates the buttons, the grid and the page display. It does nothing when the form has no
        ''' handle or the store is already open, as it is while the background query runs; otherwise
        ''' it opens the store itself and closes it at the end, whether or not the fetch succeeded.
        ''' </summary>
        Public Sub ExecuteQuery(ByVal mode As String)
            Dim totalPages As Integer
            Dim totalRows As Integer
            Dim table As DataTable
            Dim pageIndex As Integer
            Dim pageSize As Integer

            If Not HasHandle(Me) Then Return
            If CheckEntryValid(_connection) Then Return
            If Not CheckEntryValid(_connection) Then
                OpenStore(_connection)
            End If
            If CheckEntryValid(_connection) Then
                Try
                    _lastRefreshTicks = 0
                    totalRows = 0
                    pageIndex = 1
                    totalPages = 0
                    ' Pages hold 1000 rows. pageIndex stays 1 when mode matches none of the cases.
                    pageSize = ConvertToInt(1000)
                    ' Each case compares mode with the same resource lookup that the button
                    ' handlers pass, so both sides must use the same key. One case adds one to
                    ' TextBox1, one subtracts one, one takes the total page count from Label9, and
                    ' one reloads the page number typed into TextBox1.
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
                    ' totalPages and totalRows enter as 0 and are read back after this call for
                    ' the button rules and for Label9.
                    table = DatabaseHelper.FetchPagedTable(pageIndex, pageSize, totalPages, totalRows, _queryText, CType(GetStoreValue(_connection), MySqlConnection))
                    ' Button1 is previous, Button2 is go-to and Button3 is next. An empty page or
                    ' a single page disables all three, page 1 disables previous, the last page
                    ' disables next, and any other page enables all three. Example: with
                    ' totalPages 5 and pageIndex 5, previous and go-to are enabled and next is
                    ' disabled.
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
                    ClearGridColumns(GetGridColumns(GetDataGridView1(Me)))
                    ' Binds the table's DefaultView, then writes the page number actually used
                    ' back to TextBox1 so that the next step counts from it.
                    SetGridDataSource(GetDataGridView1(Me), GetTableView(table))
                    SetTextBoxText(GetTextBox1(Me), pageIndex.ToString())
                    SetLabelText(GetLabel9(Me), totalPages.ToString())
                Catch ex As Exception
                End Try
                ' A separate Try, so the store is closed even when the parsing, fetching or
                ' binding above threw.
                Try
                    CloseStore(_connection)
                Catch ex As Exception
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Next page: passes the mode key that ExecuteQuery matches to add one to the page number
        ''' in TextBox1.
        ''' </summary>
        Private Sub HandleNextPageClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
            InvokeExecuteQuery(Me, ResolveProductItem(20910))
        End Sub

        ''' <summary>
        ''' Go-to: passes the mode key that reloads the page number typed into TextBox1 unchanged.
        ''' </summary>
        Private Sub HandleGoToPageClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
            InvokeExecuteQuery(Me, ResolveProductItem(20932))
        End Sub

        ''' <summary>
        ''' Starts a new date-range query. It refuses the range with a message when the end is more
        ''' than 10 days after the start or lies before it, comparing full date and time. Example: a
        ''' start on the 1st and an end on the 12th gives start + 10 = the 11th, which is earlier
        ''' than the 12th, so the range is refused; an end on the 11th at the same time of day
        ''' passes.
        ''' </summary>
        Private Sub HandleQueryMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseUp
            Dim dialog As MessageDialog
            Dim startDate As DateTime

            If Not HasHandle(Me) Then Return
            If CheckEntryValid(_connection) Then Return
            startDate = GetPickerDate(GetDateTimePicker1(Me))
            If CompareDates(startDate.AddDays(10), GetPickerDate(GetDateTimePicker2(Me))) < 0 Or CompareDates(GetPickerDate(GetDateTimePicker1(Me)), GetPickerDate(GetDateTimePicker2(Me))) > 0 Then
                dialog = New MessageDialog(CStr(ResolveProductItem(20950)), CStr(ResolveProductItem(3438)))
                ShowFormDialog(dialog)
                Return
            End If
            _queryText = ""
            _lastRefreshTicks = 0
            ' The query text joins five pieces: resource text, the start date in a resource
            ' format, resource text, the end date in the same format, and closing resource text.
            ' ExecuteQuery reuses it for later pages.
            _queryText = JoinTextArray(New String() {CStr(ResolveProductItem(20982)), CStr(FormatText(GetPickerDate(GetDateTimePicker1(Me)), ResolveProductItem(12484))), CStr(ResolveProductItem(12730)), CStr(FormatText(GetPickerDate(GetDateTimePicker2(Me)), ResolveProductItem(12484))), CStr(ResolveProductItem(21028))})
            SetWorkerReportsProgress(GetBackgroundWorker1(Me), True)
            SetWorkerSupportsCancel(GetBackgroundWorker1(Me), True)
            ' RunWorkerAsync throws while the worker is busy, so the worker starts only when idle.
            ' The progress control shown here is hidden again in HandleWorkCompleted.
            If Not GetWorkerIsBusy(GetBackgroundWorker1(Me)) Then
                SetControlVisible(GetMyProgress1(Me), True)
                StartWorker(GetBackgroundWorker1(Me))
            End If
        End Sub

        ''' <summary>
        ''' Runs on the worker thread. The page counters are reset to page 1 and the fetch itself
        ''' runs here, because the arguments to InvokeOnControl are evaluated before the call; only
        ''' the binding is marshalled to the UI thread. Control.Invoke waits until BindDataSource
        ''' returns, so the grid already holds the rows when HandleWorkCompleted reads its row
        ''' count. If the store does not open, nothing is fetched and the completion handler still
        ''' runs.
        ''' </summary>
        Private Sub HandleBackgroundWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            If Not CheckEntryValid(_connection) Then
                OpenStore(_connection)
            End If
            If CheckEntryValid(_connection) Then
                _recordCount = 0
                _currentPage = 1
                _pageCount = 0
                _pageSize = ConvertToInt(1000)
                InvokeOnControl(Me, New EventHandler(AddressOf BindDataSource), New Object() {DatabaseHelper.FetchPagedTable(_currentPage, _pageSize, _pageCount, _recordCount, _queryText, CType(GetStoreValue(_connection), MySqlConnection)), EventArgs.Empty})
            End If
        End Sub

        ''' <summary>
        ''' Runs on the UI thread once the worker ends, also after a failed fetch; the store the
        ''' worker opened is closed here so the next query can open it again.
        ''' </summary>
        Private Sub HandleWorkCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
            Try
                ' The page counters were filled by the worker's fetch. This handler runs on the UI
                ' thread, so it sets the controls directly.
                SetTextBoxText(GetTextBox1(Me), _currentPage.ToString())
                SetLabelText(GetLabel9(Me), _pageCount.ToString())
                ' Same button rules as ExecuteQuery, judged by the grid's row count.
                If GetGridRowCount(GetGridRows(GetDataGridView1(Me))) = 0 OrElse _pageCount = 1 Then
                    SetControlEnabled(GetButton1(Me), False)
                    SetControlEnabled(GetButton2(Me), False)
                    SetControlEnabled(GetButton3(Me), False)
                ElseIf _currentPage = 1 Then
                    SetControlEnabled(GetButton1(Me), False)
                    SetControlEnabled(GetButton2(Me), True)
                    SetControlEnabled(GetButton3(Me), True)
                ElseIf _currentPage = _pageCount Then
                    SetControlEnabled(GetButton1(Me), True)
                    SetControlEnabled(GetButton2(Me), True)
                    SetControlEnabled(GetButton3(Me), False)
                Else
                    SetControlEnabled(GetButton1(Me), True)
                    SetControlEnabled(GetButton2(Me), True)
                    SetControlEnabled(GetButton3(Me), True)
                End If
            Catch ex As Exception
            End Try
            ' Refits the filler row now that the first page is bound.
            InvokeFitLastRow(Me)
            SetControlVisible(GetMyProgress1(Me), False)
            CloseStore(_connection)
        End Sub

        ''' <summary>
        ''' Every caption, format, query piece and page mode key in this form comes through this
        ''' lookup by integer key. The result is an Object, so callers convert it with CStr where
        ''' they need a String.
        ''' </summary>
        Friend Shared Function ResolveProductItem(e As Integer) As Object
            Return ResourceTable.ResourceStrings.jsj(e)
        End Function

        ''' <summary>
        ''' The button's art is missing here: the image manager gives its blank placeholder.
        ''' </summary>
        Friend Shared Function GetButtonImage() As Image
            Return DirectCast(Global.Resources.ImageResources.ResourceManager.GetObject("", Nothing), Image)
        End Function

        ''' <summary>
        ''' Returns the My.Forms collection as Object; GetStartupForm casts it back to reach its
        ''' AppShell form, which HandleFormClosing updates.
        ''' </summary>
        Friend Shared Function GetMyForms() As Object
            Return My.Forms
        End Function

        ''' <summary>
        ''' Reading a form through My.Forms creates its default instance if none exists yet.
        ''' </summary>
        Friend Shared Function GetStartupForm(e As Object) As Object
            Return DirectCast(e, My.MyProject.MyForms).AppShell
        End Function

        ''' <summary>
        ''' _connection is handled as an AppSettings.SettingsStore. Configure takes the settings as
        ''' a String, and the fetch callers cast GetStoreValue's result to MySqlConnection.
        ''' </summary>
        Friend Shared Sub ConfigureStore(e As Object, o As Object)
            DirectCast(e, AppSettings.SettingsStore).Configure(CStr(o))
        End Sub

        ''' <summary>
        ''' Returns whether the store is open. The early returns in ExecuteQuery and
        ''' HandleQueryMouseUp happen when it is True.
        ''' </summary>
        Friend Shared Function CheckEntryValid(e As Object) As Boolean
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
        ''' False before the window's handle is created or after it is destroyed; the query entry
        ''' points return early in that case.
        ''' </summary>
        Friend Shared Function HasHandle(e As Object) As Boolean
            Return DirectCast(e, Form).IsHandleCreated
        End Function

        ''' <summary>
        ''' This helper and the two below cast back to MainForm and call its private methods, so the
        ''' Object argument must be a MainForm.
        ''' </summary>
        Friend Shared Sub InvokeSetupColumns(e As Object)
            DirectCast(e, MainForm).SetupColumns()
        End Sub

        Friend Shared Sub InvokeFitLastRow(e As Object)
            DirectCast(e, MainForm).FitLastRow()
        End Sub

        Friend Shared Sub InvokeExecuteQuery(e As Object, o As Object)
            DirectCast(e, MainForm).ExecuteQuery(CStr(o))
        End Sub

        ''' <summary>
        ''' Each accessor casts the form and returns a designer field as Object, and the helper that
        ''' uses it casts it again.
        ''' </summary>
        Friend Shared Function GetBackgroundWorker1(e As Object) As Object
            Return DirectCast(e, MainForm).BackgroundWorker1
        End Function

        Friend Shared Function GetDataGridView1(e As Object) As Object
            Return DirectCast(e, MainForm).DataGridView1
        End Function

        Friend Shared Function GetDateTimePicker1(e As Object) As Object
            Return DirectCast(e, MainForm).DateTimePicker1
        End Function

        Friend Shared Function GetDateTimePicker2(e As Object) As Object
            Return DirectCast(e, MainForm).DateTimePicker2
        End Function

        Friend Shared Function GetButton1(e As Object) As Object
            Return DirectCast(e, MainForm).Button1
        End Function

        Friend Shared Function GetButton2(e As Object) As Object
            Return DirectCast(e, MainForm).Button2
        End Function

        Friend Shared Function GetButton3(e As Object) As Object
            Return DirectCast(e, MainForm).Button3
        End Function

        Friend Shared Function GetTextBox1(e As Object) As Object
            Return DirectCast(e, MainForm).TextBox1
        End Function

        Friend Shared Function GetLabel9(e As Object) As Object
            Return DirectCast(e, MainForm).Label9
        End Function

        Friend Shared Function GetMyProgress1(e As Object) As Object
            Return DirectCast(e, MainForm).MyProgress1
        End Function

        ''' <summary>
        ''' The header and template heights feed the filler arithmetic in FitLastRow.
        ''' </summary>
        Friend Shared Function GetColumnHeaderHeight(e As Object) As Integer
            Return DirectCast(e, DataGridView).ColumnHeadersHeight
        End Function

        Friend Shared Function GetRowTemplate(e As Object) As Object
            Return DirectCast(e, DataGridView).RowTemplate
        End Function

        Friend Shared Function GetRowHeight(e As Object) As Integer
            Return DirectCast(e, DataGridViewRow).Height
        End Function

        Friend Shared Sub SetRowHeight(e As Object, o As Integer)
            DirectCast(e, DataGridViewRow).Height = o
        End Sub

        Friend Shared Sub SetRowReadOnly(e As Object, o As Boolean)
            DirectCast(e, DataGridViewRow).ReadOnly = o
        End Sub

        Friend Shared Function GetControlHeight(e As Object) As Integer
            Return DirectCast(e, Control).Height
        End Function

        Friend Shared Function GetGridColumns(e As Object) As Object
            Return DirectCast(e, DataGridView).Columns
        End Function

        Friend Shared Sub ClearGridColumns(e As Object)
            DirectCast(e, DataGridViewColumnCollection).Clear()
        End Sub

        ''' <summary>
        ''' The first argument becomes the column's Name and the second its header text, the order
        ''' that DataGridViewColumnCollection.Add(name, headerText) expects.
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

        Friend Shared Function GetGridRowCount(e As Object) As Integer
            Return DirectCast(e, DataGridViewRowCollection).Count
        End Function

        Friend Shared Function GetGridRowTotal(e As Object) As Integer
            Return DirectCast(e, DataGridView).RowCount
        End Function

        ''' <summary>
        ''' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException, which the Catch in
        ''' FitLastRow absorbs when the grid is empty.
        ''' </summary>
        Friend Shared Function GetGridRowAt(e As Object, o As Integer) As Object
            Return DirectCast(e, DataGridViewRowCollection)(o)
        End Function

        Friend Shared Function GetRowHeaderCell(e As Object) As Object
            Return DirectCast(e, DataGridViewRow).HeaderCell
        End Function

        Friend Shared Sub SetCellValue(e As Object, o As Object)
            DirectCast(e, DataGridViewCell).Value = o
        End Sub

        Friend Shared Function GetSelectedRows(e As Object) As Object
            Return DirectCast(e, DataGridView).SelectedRows
        End Function

        ''' <summary>
        ''' Index 0 throws when no row is selected; the Catch in HandleSelectionChanged absorbs it.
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

        ''' <summary>
        ''' Resolves the member by name at run time through VB late binding. names, types and
        ''' copyBack may be Nothing when there are no named arguments and no ByRef copy-back.
        ''' </summary>
        Friend Shared Function LateGetMember(e As Object, o As Type, name As String, args As Object(), names As String(), types As Type(), copyBack As Boolean()) As Object
            Return Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(e, o, name, args, names, types, copyBack)
        End Function

        ''' <summary>
        ''' With ignoreReturn True, any value the called member returns is discarded.
        ''' </summary>
        Friend Shared Sub LateCallMember(e As Object, o As Type, name As String, args As Object(), names As String(), types As Type(), copyBack As Boolean(), ignoreReturn As Boolean)
            Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateCall(e, o, name, args, names, types, copyBack, ignoreReturn)
        End Sub

        Friend Shared Function GetTableRows(e As Object) As Object
            Return DirectCast(e, DataTable).Rows
        End Function

        Friend Shared Function GetTableRowCount(e As Object) As Integer
            Return DirectCast(e, DataRowCollection).Count
        End Function

        ''' <summary>
        ''' DefaultView is the DataView that ExecuteQuery binds in place of the table itself.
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

        Friend Shared Function GetPickerDate(e As Object) As Date
            Return DirectCast(e, DateTimePicker).Value
        End Function

        Friend Shared Sub SetPickerDate(e As Object, o As Date)
            DirectCast(e, DateTimePicker).Value = o
        End Sub

        ''' <summary>
        ''' Negative when e is earlier, zero when equal, positive when later, counting the time of
        ''' day as well as the date.
        ''' </summary>
        Friend Shared Function CompareDates(e As Date, o As Date) As Integer
            Return Date.Compare(e, o)
        End Function

        ''' <summary>
        ''' CInt throws on text that is not a number; the callers' Catch takes it.
        ''' </summary>
        Friend Shared Function ParseInt(e As Object) As Integer
            Return CInt(e)
        End Function

        ''' <summary>
        ''' Used for the page size; Convert.ToInt32 returns an Integer argument unchanged.
        ''' </summary>
        Friend Shared Function ConvertToInt(e As Object) As Integer
            Return Convert.ToInt32(e)
        End Function

        Friend Shared Function FormatInteger(e As Integer) As Object
            Return e.ToString()
        End Function

        ''' <summary>
        ''' VB Format applies the format string to the value; here it formats picker dates for the
        ''' query text and for the day round trip at load.
        ''' </summary>
        Friend Shared Function FormatText(e As Object, o As Object) As Object
            Return Format(e, CStr(o))
        End Function

        ''' <summary>
        ''' CStr leaves out a midnight time, so a day read back through FormatText joins cleanly
        ''' with a time of day.
        ''' </summary>
        Friend Shared Function FormatDate(e As Date) As Object
            Return CStr(e)
        End Function

        ''' <summary>
        ''' CDate reads text by the current culture and throws InvalidCastException on text it
        ''' cannot read.
        ''' </summary>
        Friend Shared Function ParseDate(e As Object) As Date
            Return CDate(e)
        End Function

        ''' <summary>
        ''' CStr of Nothing gives an empty string, so a Nothing part adds nothing to the result.
        ''' </summary>
        Friend Shared Function JoinText(e As Object, o As Object) As Object
            Return CStr(e) & CStr(o)
        End Function

        ''' <summary>
        ''' String.Concat treats null elements as empty strings.
        ''' </summary>
        Friend Shared Function JoinTextArray(e As String()) As Object
            Return String.Concat(e)
        End Function

        ''' <summary>
        ''' Modal: blocks until the dialog closes. HandleQueryMouseUp ignores the result and
        ''' returns.
        ''' </summary>
        Friend Shared Function ShowFormDialog(e As Object) As DialogResult
            Return DirectCast(e, Form).ShowDialog()
        End Function

        Friend Shared Sub SetWorkerReportsProgress(e As Object, o As Boolean)
            DirectCast(e, System.ComponentModel.BackgroundWorker).WorkerReportsProgress = o
        End Sub

        Friend Shared Sub SetWorkerSupportsCancel(e As Object, o As Boolean)
            DirectCast(e, System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = o
        End Sub

        Friend Shared Function GetWorkerIsBusy(e As Object) As Boolean
            Return DirectCast(e, System.ComponentModel.BackgroundWorker).IsBusy
        End Function

        ''' <summary>
        ''' Raises DoWork on a thread-pool thread. RunWorkerCompleted is raised through the starting
        ''' thread's synchronization context, which here is the UI thread.
        ''' </summary>
        Friend Shared Sub StartWorker(e As Object)
            DirectCast(e, System.ComponentModel.BackgroundWorker).RunWorkerAsync()
        End Sub

        ''' <summary>
        ''' Runs the delegate on the control's UI thread; an EventHandler needs both of its
        ''' arguments in the array (Mono does not fill in the second).
        ''' </summary>
        Friend Shared Sub InvokeOnControl(e As Object, o As Object, args As Object())
            ' Control.Invoke blocks the calling thread until the delegate returns on the UI
            ' thread, and it needs the control's handle to exist.
            DirectCast(e, Control).Invoke(DirectCast(o, [Delegate]), args)
        End Sub
    End Class
End Namespace
