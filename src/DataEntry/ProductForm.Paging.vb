' Loads product records from a MySQL connection into a grid one page at a time, with a page size
' built from ConvertToInt(1000), previous, go-to and next buttons, a page box and a page-count
' label. A query click starts LoadWorker, whose DoWork fetches page 1 off the UI thread and hands
' the table to BindDataSource on the UI thread. RunWorkerCompleted then fills the page box and
' label, sets the buttons, sizes the last grid row with FitLastRow and closes the store. The page
' buttons pass a resource-string key through InvokeLoadRecords to LoadRecords, which fetches the
' chosen page and rebinds. _currentPage, _pageCount, _pageSize and _recordCount carry the worker's
' results to its completion handler.
Namespace DataEntry
    Partial Friend Class ProductForm
        Inherits Form

        Private Sub ApplyCaptions()

            ' Clearing and unbinding first leaves the grid with only the eleven columns added
            ' below, named by FormatInt of 0 through 10 and captioned from the resource table.
            Call ClearColumns(GetColumns(GetProductGrid(Me)))
            Call SetGridDataSource(GetProductGrid(Me), Nothing)
            AddGridColumn(GetColumns(GetProductGrid(Me)), FormatInt(0), GetResourceString(22216))
            AddGridColumn(GetColumns(GetProductGrid(Me)), FormatInt(1), GetResourceString(20776))
            AddGridColumn(GetColumns(GetProductGrid(Me)), FormatInt(2), GetResourceString(20788))
            AddGridColumn(GetColumns(GetProductGrid(Me)), FormatInt(3), GetResourceString(20800))
            AddGridColumn(GetColumns(GetProductGrid(Me)), FormatInt(4), GetResourceString(20812))
            AddGridColumn(GetColumns(GetProductGrid(Me)), FormatInt(5), GetResourceString(20820))
            AddGridColumn(GetColumns(GetProductGrid(Me)), FormatInt(6), GetResourceString(20832))
            AddGridColumn(GetColumns(GetProductGrid(Me)), FormatInt(7), GetResourceString(20842))
            AddGridColumn(GetColumns(GetProductGrid(Me)), FormatInt(8), GetResourceString(20854))
            AddGridColumn(GetColumns(GetProductGrid(Me)), FormatInt(9), GetResourceString(20866))
            AddGridColumn(GetColumns(GetProductGrid(Me)), FormatInt(10), GetResourceString(20878))

        End Sub

        Private Sub OnGridRowsAdded(e As Object, o As DataGridViewRowsAddedEventArgs) Handles ProductGrid.RowsAdded
            Dim i As Integer
            ' Headers are numbered 1 through count minus 1, so the last row, the one FitLastRow
            ' makes read-only filler, stays unnumbered; with 5 rows, rows 0 to 3 get 1 to 4, and
            ' with zero or one row the loop does not run.
            For i = 0 To GetRowCount(GetGridRows(GetProductGrid(Me))) - 2
                SetCellValue(GetRowHeaderCell(GetRowAt(GetGridRows(GetProductGrid(Me)), i)), (i + 1).ToString())
            Next
        End Sub

        Private Sub OnGridRowsRemoved(e As Object, o As DataGridViewRowsRemovedEventArgs) Handles ProductGrid.RowsRemoved
            Dim i As Integer
            ' The same renumbering runs after a removal, so the headers stay consecutive with no
            ' gap where rows were removed.
            For i = 0 To GetRowCount(GetGridRows(GetProductGrid(Me))) - 2
                SetCellValue(GetRowHeaderCell(GetRowAt(GetGridRows(GetProductGrid(Me)), i)), (i + 1).ToString())
            Next
        End Sub

        Private Sub OnGridSelectionChanged(e As Object, o As EventArgs) Handles ProductGrid.SelectionChanged
            Try

                ' Only the first selected row is checked, against the index of the last row, which
                ' is the filler row.
                Dim isLastRow As Boolean = GetBandIndex(GetSelectedRowAt(GetSelectedRows(GetProductGrid(Me)), 0)) = GetRowCount(GetGridRows(GetProductGrid(Me))) - 1

                ' Clearing keeps the filler row from staying selected; any exception in this
                ' handler is swallowed and the selection is left as it was.
                If isLastRow Then
                    Call ClearGridSelection(GetProductGrid(Me))
                End If

            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' Stretches the last row over the space below the other rows and makes it read-only, or
        ''' shrinks it to 10 when the rows already overflow; for example, control height 400, header
        ''' 30, row height 22 and 5 rows give 400 - 30 - 4 * 22 = 282.
        ''' </summary>
        Private Sub FitLastRow()

            Dim rowHeight As Int32
            Dim headerHeight As Int32
            Dim lastIndex As Int32

            headerHeight = GetColumnHeaderHeight(GetProductGrid(Me))
            rowHeight = GetRowHeight(GetGridRowTemplate(GetProductGrid(Me)))

            ' A late-bound call on a member of the bound data source, both named by resource
            ' strings, runs before the row count is read, so lastIndex is taken after that call.
            LateCallMember(LateGetMember(GetGridDataSource(GetProductGrid(Me)), Nothing, GetResourceString(20890), New Object() {}, Nothing, Nothing, Nothing), Nothing, GetResourceString(8810), New Object() {Nothing, ""}, Nothing, Nothing, Nothing, True)

            lastIndex = GetGridRowCount(GetProductGrid(Me)) - 1

            Try

                ' With a single row, that row is the filler and takes the whole height below the
                ' header.
                If lastIndex = 0 Then
                    SetGridRowHeight(GetRowAt(GetGridRows(GetProductGrid(Me)), lastIndex), GetControlHeight(GetProductGrid(Me)) - headerHeight - (GetGridRowCount(GetProductGrid(Me)) - 1) * rowHeight)
                    SetRowReadOnly(GetRowAt(GetGridRows(GetProductGrid(Me)), lastIndex), True)
                Else
                    ' The row before the filler may have been the stretched filler on an earlier
                    ' call, so it is set back to the template height and made editable again.
                    SetRowReadOnly(GetRowAt(GetGridRows(GetProductGrid(Me)), lastIndex - 1), False)
                    SetGridRowHeight(GetRowAt(GetGridRows(GetProductGrid(Me)), lastIndex - 1), rowHeight)

                    ' With header 30, row height 22 and 20 rows, 30 + 19 * 22 = 448 exceeds 400,
                    ' so the filler gets 10 rather than a negative height.
                    If headerHeight + (GetGridRowCount(GetProductGrid(Me)) - 1) * rowHeight > GetControlHeight(GetProductGrid(Me)) Then
                        SetGridRowHeight(GetRowAt(GetGridRows(GetProductGrid(Me)), lastIndex), 10)
                        SetRowReadOnly(GetRowAt(GetGridRows(GetProductGrid(Me)), lastIndex), True)
                    Else
                        SetGridRowHeight(GetRowAt(GetGridRows(GetProductGrid(Me)), lastIndex), GetControlHeight(GetProductGrid(Me)) - headerHeight - (GetGridRowCount(GetProductGrid(Me)) - 1) * rowHeight)
                        SetRowReadOnly(GetRowAt(GetGridRows(GetProductGrid(Me)), lastIndex), True)
                    End If
                End If

            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' The signature fits EventHandler so DoWork can marshal it through InvokeOnControl, with
        ''' the DataTable arriving as the first argument; clearing first removes the columns
        ''' ApplyCaptions added.
        ''' </summary>
        Private Sub BindDataSource(e As DataTable, o As EventArgs)

            Call ClearColumns(GetColumns(GetProductGrid(Me)))
            SetGridDataSource(GetProductGrid(Me), e)

        End Sub

        Private Sub OnPreviousPageClick(e As Object, o As EventArgs) Handles Button1.Click
            ' LoadRecords matches this key and loads the page one below the number in the page
            ' box.
            InvokeLoadRecords(Me, GetResourceString(20902))
        End Sub

        ''' <summary>
        ''' The method returns early if IsReadyToSave is already true. Otherwise it calls
        ''' OpenStore and continues only if IsReadyToSave is true afterwards.
        ''' </summary>
        Public Sub LoadRecords(e As String)

            Dim pagesum As Int32
            Dim recordsum As Int32
            Dim _result As DataTable
            Dim args As Int32
            Dim pagenum As Int32

            ' Without a window handle no control is touched and nothing is fetched.
            If Not HasHandle(Me) Then
                Return
            End If

            If IsReadyToSave(_connection) Then
                Return
            End If

            If Not IsReadyToSave(_connection) Then
                OpenStore(_connection)
            End If

            If IsReadyToSave(_connection) Then

                Try
                    ' args starts at 1, so a key matching no case loads page 1; pagenum is the
                    ' page size passed to the fetch.
                    _offset = 0
                    recordsum = 0
                    args = 1
                    pagesum = 0
                    pagenum = ConvertToInt(1000)

                    Select Case e
                        Case GetResourceString(20910)
                            ' A page box holding 3 loads page 4; if ParseInt throws, the Catch
                            ' below skips the bind and the store is still closed.
                            args = ParseInt(GetTextBoxText(GetTextBox1(Me))) + 1
                        Case GetResourceString(20902)
                            args = ParseInt(GetTextBoxText(GetTextBox1(Me))) - 1
                        Case GetResourceString(20922)
                            ' Label9 holds the page count written at the end of this method, so
                            ' this key loads the last page.
                            args = ParseInt(GetLabelText(GetLabel9(Me)))
                        Case GetResourceString(20932)
                            args = ParseInt(GetTextBoxText(GetTextBox1(Me)))
                    End Select

                    ' pagesum and recordsum start at 0 and are read only after this call, so the
                    ' button rules depend on FetchPagedTable setting them.
                    _result = DataAccess.DatabaseHelper.FetchPagedTable(args, pagenum, pagesum, recordsum, _filterText, CType(GetRecordSource(_connection), MySql.Data.MySqlClient.MySqlConnection))

                    ' Button1 is previous, Button2 go-to and Button3 next; with 5 pages, page 1
                    ' disables only previous, page 5 only next and page 3 enables all three.
                    If GetTableRowCount(GetTableRows(_result)) = 0 OrElse pagesum = 1 Then
                        Call SetControlEnabled(GetButton1(Me), False)
                        Call SetControlEnabled(GetButton2(Me), False)
                        Call SetControlEnabled(GetButton3(Me), False)
                    ElseIf args = 1 Then
                        Call SetControlEnabled(GetButton1(Me), False)
                        Call SetControlEnabled(GetButton2(Me), True)
                        Call SetControlEnabled(GetButton3(Me), True)
                    ElseIf args = pagesum Then
                        Call SetControlEnabled(GetButton1(Me), True)
                        Call SetControlEnabled(GetButton2(Me), True)
                        Call SetControlEnabled(GetButton3(Me), False)
                    Else
                        Call SetControlEnabled(GetButton1(Me), True)
                        Call SetControlEnabled(GetButton2(Me), True)
                        Call SetControlEnabled(GetButton3(Me), True)
                    End If

                    ' The page box and label are written only after the fetch and bind succeed, so
                    ' a failure leaves their old values.
                    Call ClearColumns(GetColumns(GetProductGrid(Me)))
                    SetGridDataSource(GetProductGrid(Me), GetTableView(_result))
                    SetTextBoxText(GetTextBox1(Me), args.ToString())
                    SetLabelText(GetLabel9(Me), pagesum.ToString())

                Catch ex As Exception

                End Try

                ' Closing sits in its own Try, so it runs whether or not the load above failed.
                Try
                    CloseStore(_connection)
                Catch ex As Exception

                End Try

            End If

        End Sub

        Private Sub OnNextPageClick(e As Object, o As EventArgs) Handles Button3.Click
            InvokeLoadRecords(Me, GetResourceString(20910))
        End Sub

        Private Sub OnGoToPageClick(e As Object, o As EventArgs) Handles Button2.Click
            InvokeLoadRecords(Me, GetResourceString(20932))
        End Sub

        Private Sub OnQueryClick(e As Object, o As MouseEventArgs) Handles CrystalButton1.MouseClick
            ' Both flags are set on every click, before the busy check.
            SetWorkerReportsProgress(GetLoadWorker(Me), True)
            SetWorkerSupportsCancellation(GetLoadWorker(Me), True)
            ' A click while a load is running starts nothing new.
            If Not IsWorkerBusy(GetLoadWorker(Me)) Then
                SetControlVisible(GetLoadProgress(Me), True)
                StartWorker(GetLoadWorker(Me))
            End If
        End Sub

        ''' <summary>
        ''' Runs on the worker thread and always loads page 1; the table is bound on the UI thread.
        ''' </summary>
        Private Sub OnLoadWorkerDoWork(e As Object, o As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork
            ' If the store cannot be made ready, the fields below keep their earlier values and
            ' the completion handler shows those.
            If Not IsReadyToSave(_connection) Then
                OpenStore(_connection)
            End If
            If IsReadyToSave(_connection) Then
                _recordCount = 0
                _currentPage = 1
                _pageCount = 0
                _pageSize = ConvertToInt(1000)
                ' The fetch runs on the worker thread; only the binding is marshaled to the UI
                ' thread, with the table first and EventArgs.Empty second.
                InvokeOnControl(Me, New EventHandler(AddressOf BindDataSource), New Object() {DataAccess.DatabaseHelper.FetchPagedTable(_currentPage, _pageSize, _pageCount, _recordCount, _filterText, CType(GetRecordSource(_connection), MySql.Data.MySqlClient.MySqlConnection)), EventArgs.Empty})
            End If
        End Sub

        ''' <summary>
        ''' Runs on the UI thread after every load, also a failed one, and closes the store the
        ''' worker opened so the next query can open it again.
        ''' </summary>
        Private Sub OnLoadWorkerCompleted(e As Object, o As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
            Try
                SetTextBoxText(GetTextBox1(Me), _currentPage.ToString())
                SetLabelText(GetLabel9(Me), _pageCount.ToString())
                ' Same button rules as LoadRecords, judged by the grid's row count.
                If GetRowCount(GetGridRows(GetProductGrid(Me))) = 0 OrElse _pageCount = 1 Then
                    Call SetControlEnabled(GetButton1(Me), False)
                    Call SetControlEnabled(GetButton2(Me), False)
                    Call SetControlEnabled(GetButton3(Me), False)
                ElseIf _currentPage = 1 Then
                    Call SetControlEnabled(GetButton1(Me), False)
                    Call SetControlEnabled(GetButton2(Me), True)
                    Call SetControlEnabled(GetButton3(Me), True)
                ElseIf _currentPage = _pageCount Then
                    Call SetControlEnabled(GetButton1(Me), True)
                    Call SetControlEnabled(GetButton2(Me), True)
                    Call SetControlEnabled(GetButton3(Me), False)
                Else
                    Call SetControlEnabled(GetButton1(Me), True)
                    Call SetControlEnabled(GetButton2(Me), True)
                    Call SetControlEnabled(GetButton3(Me), True)
                End If
                ' FitLastRow runs last, on the rows just bound, after the buttons are set.
                FitLastRow()
            Catch ex As Exception
            End Try
            ' Outside the Try, so the progress bar is hidden and the store closed even when the
            ' updates above throw.
            SetControlVisible(GetLoadProgress(Me), False)
            CloseStore(_connection)
        End Sub

    End Class
End Namespace
