' Pages query results into DataGridView1 and keeps a read-only filler row at the bottom of the
' grid that stretches to fill any unused height. The Query button builds _filterText from the two
' date pickers and starts BackgroundWorker1. The worker runs the first page query off the UI
' thread and marshals the resulting DataTable to BindGridData. HandleWorkerCompleted then sets the
' page labels, navigation buttons and filler row. The paging buttons call LoadProductPage
' synchronously and reuse the current _filterText. TextBox1 holds the current page and Label9 the
' page count, and both are read back as inputs for the next navigation.
Namespace App.Forms
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents 打开商品网址ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 添加收藏ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private Sub HandleFormClosing(ByVal sender As System.Object, _
                ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Clears the FormsViewOpened flag on My.Forms.AppShell whenever this form closes, however
        ' the close was triggered.
        My.Forms.AppShell.FormsViewOpened = False
    End Sub
    Private Sub HandleFormLoad(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles Me.Load
        Dim 日期 As Date
        ' Order matters here: the columns must exist before the header and template heights are
        ' captured, and InitializeView reads _headerHeight to size the filler row.
        SetupColumnHeaders()
        _headerHeight = Me.DataGridView1.ColumnHeadersHeight
        _rowHeight = Me.DataGridView1.RowTemplate.Height
        InitializeView()
        日期 = CDate(Format(Me.DateTimePicker1.Value, LookupResource(20684)))
        Me.DateTimePicker1.Value = CDate(日期 & LookupResource(20708))
        Me.DateTimePicker2.Value = CDate(日期 & LookupResource(20730))

    End Sub
    Private Sub SetupColumnHeaders()
        ' Clearing DataSource after the columns lets the grid accept the 11 unbound columns added
        ' below, indexes 0 through 10.
        Me.DataGridView1.Columns.Clear()
        Me.DataGridView1.DataSource = Nothing
        Me.DataGridView1.Columns.Add(0, LookupResource(21236))
        Me.DataGridView1.Columns.Add(1, LookupResource(20776))
        Me.DataGridView1.Columns.Add(2, LookupResource(20788))
        Me.DataGridView1.Columns.Add(3, LookupResource(20800))
        Me.DataGridView1.Columns.Add(4, LookupResource(20812))
        Me.DataGridView1.Columns.Add(5, LookupResource(20820))
        Me.DataGridView1.Columns.Add(6, LookupResource(20832))
        Me.DataGridView1.Columns.Add(7, LookupResource(21290))
        Me.DataGridView1.Columns.Add(8, LookupResource(20854))
        Me.DataGridView1.Columns.Add(9, LookupResource(20866))
        Me.DataGridView1.Columns.Add(10, LookupResource(20878))


    End Sub
    Private Sub InitializeView()
        ' Before any data is bound the grid holds only the read-only filler row.
        Me.DataGridView1.Rows.Add()
        ' Makes the single filler row take the full grid height below the headers, so an empty
        ' grid shows no blank area.
        Me.DataGridView1.Rows(0).Height = Me.DataGridView1.Height - _headerHeight
        Me.DataGridView1.Rows(0).ReadOnly = True
    End Sub
    Private Sub HandleRowsAdded(ByVal sender As System.Object, _
          ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ' Stops at Count - 2, so every row except the last (the filler) is numbered 1, 2, 3 and so
        ' on. With only the filler row present the loop does not run.
        For i As Integer = 0 To Me.DataGridView1.Rows.Count - 2

            Me.DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString()

        Next
    End Sub
    Private Sub HandleRowsRemoved(ByVal sender As System.Object, _
     ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ' Renumbers after a removal with the same rule, so numbering stays continuous and the
        ' filler row stays unnumbered.
        For i As Integer = 0 To Me.DataGridView1.Rows.Count - 2
            Me.DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString()
        Next
    End Sub
    Private Sub HandleSelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' Stops the filler row from showing as selected. When nothing is selected,
            ' SelectedRows(0) throws and the empty Catch ignores it.
            If Me.DataGridView1.SelectedRows(0).Index = Me.DataGridView1.Rows.Count - 1 Then
                Me.DataGridView1.ClearSelection()
            End If

        Catch ex As Exception
        End Try

    End Sub
    Private Sub FitLastRow()
        Dim 行高 As Integer
        Dim 表头高 As Integer
        Dim 末行 As Integer
        表头高 = Me.DataGridView1.ColumnHeadersHeight
        行高 = Me.DataGridView1.RowTemplate.Height
        Try
            ' Makes late-bound calls on the DataSource: a property read, then a method call on its
            ' result, both named by resource lookups. Any failure here skips the whole resize
            ' through the empty Catch.
            CallByName(CallByName(Me.DataGridView1.DataSource, LookupResource(20890), CallType.Get), LookupResource(8810), CallType.Method, Nothing, "")
            末行 = Me.DataGridView1.RowCount - 1
            ' When only the filler row exists, it takes the full height below the headers, because
            ' the subtracted term is 0 * 行高.
            If 末行 = 0 Then
                Me.DataGridView1.Rows(末行).Height = Me.DataGridView1.Height - 表头高 - (Me.DataGridView1.RowCount - 1) * 行高
                Me.DataGridView1.Rows(末行).ReadOnly = True
            Else
                ' The row before the filler may have been the old filler, so its editable state
                ' and normal height are restored first.
                Me.DataGridView1.Rows(末行 - 1).ReadOnly = False
                Me.DataGridView1.Rows(末行 - 1).Height = 行高
                ' Example: with Height 400, header 25, row 22 and RowCount 5, the data rows need
                ' 25 + 4 * 22 = 113, so the filler gets 400 - 113 = 287. With RowCount 20 they
                ' need 443 > 400, so the filler shrinks to 10.
                If 表头高 + (Me.DataGridView1.RowCount - 1) * 行高 > Me.DataGridView1.Height Then
                    Me.DataGridView1.Rows(末行).Height = 10
                Else
                    Me.DataGridView1.Rows(末行).Height = Me.DataGridView1.Height - 表头高 - (Me.DataGridView1.RowCount - 1) * 行高
                End If
                Me.DataGridView1.Rows(末行).ReadOnly = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BindGridData(ByVal dt As DataTable, ByVal e As System.EventArgs)
        Me.DataGridView1.Columns.Clear()
        ' Runs on the UI thread through Me.Invoke from RunPageWorker. The e argument is unused and
        ' only matches the EventHandler shape.
        Me.DataGridView1.DataSource = dt
    End Sub

    Private Sub HandlePreviousPageClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LoadProductPage(LookupResource(20902))
    End Sub

    Public Sub LoadProductPage(ByVal mode As String)
        Dim 总页数 As Integer
        Dim 总记录数 As Integer
        Dim dt As DataTable
        Dim 当前页 As Integer
        Dim 每页 As Integer
        Try
            ' Page navigation resets _lastRefreshTicks just as a new query does.
            _lastRefreshTicks = 0
            总记录数 = 0
            当前页 = 1
            总页数 = 0
            每页 = 2000
            ' The mode picks the requested page: one mode adds 1 to TextBox1, one subtracts 1, one
            ' reloads TextBox1 as typed, and one uses Label9, which holds the page count, so it
            ' loads the last page. An unmatched mode keeps page 1, and non-numeric text makes CInt
            ' throw, which the empty Catch absorbs with the grid unchanged.
            Select Case mode
                Case LookupResource(20910)
                    当前页 = CInt(Me.TextBox1.Text) + 1
                Case LookupResource(20902)
                    当前页 = CInt(Me.TextBox1.Text) - 1
                Case LookupResource(20922)
                    当前页 = CInt(Me.Label9.Text)
                Case LookupResource(20932)
                    当前页 = CInt(Me.TextBox1.Text)
            End Select
            ' The requested page is passed on without clamping. The button state below depends on
            ' the 总页数 value present after this call.
            dt = Global.Reporting.ReportQueries.QueryPage(当前页, 每页, 总页数, 总记录数, _filterText)

            ' Example: with 5 pages, page 1 disables only Button1 and page 5 disables only
            ' Button3. No rows or a single page disables all three, including the go-to button.
            If dt.Rows.Count = 0 OrElse 总页数 = 1 Then
                Me.Button1.Enabled = False
                Me.Button2.Enabled = False
                Me.Button3.Enabled = False
            ElseIf 当前页 = 1 Then
                Me.Button1.Enabled = False
                Me.Button2.Enabled = True
                Me.Button3.Enabled = True
            ElseIf 当前页 = 总页数 Then
                Me.Button1.Enabled = True
                Me.Button2.Enabled = True
                Me.Button3.Enabled = False
            Else
                Me.Button1.Enabled = True
                Me.Button2.Enabled = True
                Me.Button3.Enabled = True
            End If

            Me.DataGridView1.Columns.Clear()
            ' Binds through DefaultView after clearing columns, so the grid regenerates its
            ' columns from the table.
            Me.DataGridView1.DataSource = dt.DefaultView
            Me.TextBox1.Text = 当前页.ToString()
            Me.Label9.Text = 总页数.ToString()

        Catch ex As Exception
        End Try

    End Sub

    Private Sub HandleNextPageClick(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles Button3.Click

        LoadProductPage(LookupResource(20910))
    End Sub
    Private Sub HandleGoToPageClick(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles Button2.Click
        LoadProductPage(LookupResource(20932))
    End Sub
    Private Sub HandleQueryClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        _filterText = ""
        _lastRefreshTicks = 0
        ' The filter is assembled from resource fragments and both picker dates in a resource date
        ' format, then shared with every later page load.
        _filterText = LookupResource(21302) & Format(Me.DateTimePicker1.Value, LookupResource(12484)) & LookupResource(14628) & Format(Me.DateTimePicker2.Value, LookupResource(12484)) & LookupResource(14646)
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        ' A click while the worker is busy starts nothing new, but the filter built above still
        ' applies to later paging.
        If Not Me.BackgroundWorker1.IsBusy Then
            Me.MyProgress1.Visible = True
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub RunPageWorker(ByVal sender As System.Object, _
              ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        _recordCount = 0
        _currentPage = 1
        _pageCount = 0
        _pageSize = 2000
        ' The arguments, including QueryPage, are evaluated on the worker thread. Only binding the
        ' result is marshalled to the UI thread, since controls must not be touched from DoWork.
        Me.Invoke(New EventHandler(AddressOf BindGridData), New Object() {Global.Reporting.ReportQueries.QueryPage(_currentPage, _pageSize, _pageCount, _recordCount, _filterText), EventArgs.Empty})
    End Sub
    Private Sub HandleWorkerCompleted(ByVal sender As System.Object, _
  ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try

            ' RunWorkerCompleted is raised on the UI thread, so controls can be set directly here,
            ' after the worker has written _currentPage and _pageCount.
            Me.TextBox1.Text = _currentPage.ToString()
            Me.Label9.Text = _pageCount.ToString()

            ' Same button rules as in LoadProductPage, but keyed on the grid row count and the
            ' page fields the worker set.
            If Me.DataGridView1.Rows.Count = 0 OrElse _pageCount = 1 Then
                Me.Button1.Enabled = False
                Me.Button2.Enabled = False
                Me.Button3.Enabled = False
            ElseIf _currentPage = 1 Then
                Me.Button1.Enabled = False
                Me.Button2.Enabled = True
                Me.Button3.Enabled = True
            ElseIf _currentPage = _pageCount Then
                Me.Button1.Enabled = True
                Me.Button2.Enabled = True
                Me.Button3.Enabled = False
            Else
                Me.Button1.Enabled = True
                Me.Button2.Enabled = True
                Me.Button3.Enabled = True
            End If
        Catch ex As Exception
        End Try
        ' Runs outside the Try, so the filler row is refitted and the progress indicator hidden
        ' even if updating the buttons throws. In this file this is the only call to FitLastRow.
        FitLastRow()
        Me.MyProgress1.Visible = False
    End Sub
End Class
End Namespace
