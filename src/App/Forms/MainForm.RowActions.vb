' Row and toolbar actions of the main window: deleting records between two picked dates, starting
' a keyword search on a background worker, opening a row's product link and saving a row as a
' favorite. Grid rows are read by fixed column positions, and column 10 holds the link. The link
' and favorite actions share one condition on SetupHelpers.Telemetry and SetupHelpers.LastRunTime.
' All displayed text comes from LookupResource by integer key, and the Boolean results of
' DeleteRange and SaveRecord decide which message dialog appears.
Imports MessageDialogs
Imports ConfirmDialogs
Imports App.Data
Imports App.Timing
Imports Maintenance

Namespace App.Forms
    Partial Friend Class MainForm
        Inherits Form

        Private Sub OnDeleteRangeClick(sender As Object, e As MouseEventArgs) Handles CrystalButton2.MouseClick
            ' Both picker values are converted by CStr, so they follow the current culture rather
            ' than the format string that SearchByKeyword uses.
            Dim message As String = CStr(LookupResource(21392)) & CStr(DateTimePicker1.Value) & CStr(LookupResource(21412)) & CStr(DateTimePicker2.Value) & CStr(LookupResource(21422))
            Dim confirm As New ConfirmForm(message, CStr(LookupResource(10880)))
            ' Anything but OK leaves the data untouched. On OK, the picker controls themselves,
            ' not their Value dates, are handed to DeleteRange.
            If confirm.ShowDialog() = DialogResult.OK Then
                ' Only the DeleteRange result decides which outcome dialog appears.
                If DeleteRange(DateTimePicker1, DateTimePicker2) Then
                    Dim successDialog As New MessageDialog(CStr(LookupResource(21364)), CStr(LookupResource(3438)))
                    successDialog.ShowDialog()
                Else
                    Dim failDialog As New MessageDialog(CStr(LookupResource(21378)), CStr(LookupResource(3438)))
                    failDialog.ShowDialog()
                End If
            End If
        End Sub

        Private Sub OnKeyPressed(sender As Object, e As KeyPressEventArgs) Handles MyTextBox1.KeyPress
            If e.KeyChar = ControlChars.Cr Then
                ' Marking the key handled stops the text box from processing the carriage return
                ' itself, so Enter only starts the search.
                e.Handled = True
                SearchByKeyword()
            End If
        End Sub

        Private Sub OnSearchClick(sender As Object, e As MouseEventArgs) Handles PngButton1.MouseClick
            SearchByKeyword()
        End Sub

        ''' <summary>
        ''' An empty keyword does nothing. Otherwise _filterText is rebuilt from the keyword and
        ''' both dates, each formatted with the same resource format string, and _lastRefreshTicks
        ''' is reset, all before RunWorkerAsync.
        ''' </summary>
        Private Sub SearchByKeyword()
            If MyTextBox1.GetDisplayedText() <> "" Then
                _filterText = ""
                _lastRefreshTicks = 0
                _filterText = CStr(LookupResource(21036)) & MyTextBox1.GetDisplayedText() & CStr(LookupResource(21434)) & Format(DateTimePicker1.Value, CStr(LookupResource(12484))) & CStr(LookupResource(14628)) & Format(DateTimePicker2.Value, CStr(LookupResource(12484))) & CStr(LookupResource(14646))
                BackgroundWorker1.WorkerReportsProgress = True
                BackgroundWorker1.WorkerSupportsCancellation = True
                ' If an earlier search is still running, the new filter text is stored but no
                ' second run starts.
                If Not BackgroundWorker1.IsBusy Then
                    MyProgress1.Visible = True
                    BackgroundWorker1.RunWorkerAsync()
                End If
            End If
        End Sub

        Private Sub OnOpenProductUrlClick(sender As Object, e As EventArgs) Handles 打开商品网址ToolStripMenuItem.Click
            Dim url As String = ""
            ' When there is no current cell, Y is -1, and the failing row lookup is swallowed. An
            ' empty or Nothing cell also compares equal to "", so in both cases nothing happens.
            Dim rowIndex As Long = DataGridView1.CurrentCellAddress.Y
            Try
                url = CStr(DataGridView1.Rows(CInt(rowIndex)).Cells(10).Value)
            Catch ex As Exception
            End Try
            If url <> "" Then
                ' The gate passes only when the Telemetry record's Description equals the resource
                ' string and its EndTime is later than LastRunTime. Otherwise a message dialog is
                ' shown instead of opening the link.
                If DirectCast(SetupHelpers.Telemetry, TimeRecord).Description = CStr(LookupResource(21124)) And DateTime.Compare(DirectCast(SetupHelpers.Telemetry, TimeRecord).EndTime, SetupHelpers.LastRunTime) > 0 Then
                    Try
                        Process.Start(url)
                    Catch ex As Exception
                        ' Any failure from Process.Start is reported with the exception message
                        ' appended to a resource prefix.
                        Dim errorDialog As New MessageDialog(CStr(LookupResource(21160)) & ex.Message, CStr(LookupResource(3438)))
                        errorDialog.ShowDialog()
                    End Try
                Else
                    Dim expiredDialog As New MessageDialog(CStr(LookupResource(21134)), CStr(LookupResource(3438)))
                    expiredDialog.ShowDialog()
                    Return
                End If
            End If
        End Sub

        ''' <summary>
        ''' Copies columns 1 through 10 of the row into a ProductInfo. Any index or conversion
        ''' failure, such as non-numeric text in the price column 4, discards everything already
        ''' read and returns a freshly constructed ProductInfo.
        ''' </summary>
        Private Function ReadProductInfo(rowIndex As Integer) As ProductInfo
            Dim result As ProductInfo
            Dim info As New ProductInfo()
            Try
                ' Round-tripping Now through Format and CDate keeps only the parts of the date and
                ' time that the resource format string retains.
                info.RecordDate = CDate(Format(Now, CStr(LookupResource(12484))))
                info.ItemId = CStr(DataGridView1.Rows(rowIndex).Cells(1).Value)
                info.Title = CStr(DataGridView1.Rows(rowIndex).Cells(2).Value)
                info.ShopName = CStr(DataGridView1.Rows(rowIndex).Cells(3).Value)
                info.Price = CDbl(DataGridView1.Rows(rowIndex).Cells(4).Value)
                info.Sales = CDbl(DataGridView1.Rows(rowIndex).Cells(5).Value)
                info.ReviewCount = CDbl(DataGridView1.Rows(rowIndex).Cells(6).Value)
                info.Rating = CDbl(DataGridView1.Rows(rowIndex).Cells(7).Value)
                info.Category = CStr(DataGridView1.Rows(rowIndex).Cells(8).Value)
                info.Location = CStr(DataGridView1.Rows(rowIndex).Cells(9).Value)
                info.Url = CStr(DataGridView1.Rows(rowIndex).Cells(10).Value)
                result = info
            Catch ex As Exception
                result = New ProductInfo()
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Same flow as OnOpenProductUrlClick. The grid's current cell, not the double-clicked
        ''' point, selects the row.
        ''' </summary>
        Private Sub OnGridDoubleClick(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseDoubleClick
            Dim url As String = ""
            Dim rowIndex As Long = DataGridView1.CurrentCellAddress.Y
            Try
                url = CStr(DataGridView1.Rows(CInt(rowIndex)).Cells(10).Value)
            Catch ex As Exception
            End Try
            If url <> "" Then
                If DirectCast(SetupHelpers.Telemetry, TimeRecord).Description = CStr(LookupResource(21124)) And DateTime.Compare(DirectCast(SetupHelpers.Telemetry, TimeRecord).EndTime, SetupHelpers.LastRunTime) > 0 Then
                    Try
                        Process.Start(url)
                    Catch ex As Exception
                        Dim errorDialog As New MessageDialog(CStr(LookupResource(21160)) & ex.Message, CStr(LookupResource(3438)))
                        errorDialog.ShowDialog()
                    End Try
                Else
                    Dim expiredDialog As New MessageDialog(CStr(LookupResource(21134)), CStr(LookupResource(3438)))
                    expiredDialog.ShowDialog()
                    Return
                End If
            End If
        End Sub

        Private Sub OnAddFavoriteClick(sender As Object, e As EventArgs) Handles 添加收藏ToolStripMenuItem.Click
            Dim rowIndex As Long = DataGridView1.CurrentCellAddress.Y
            If rowIndex >= 0 Then
                Dim info As New ProductInfo()
                info = ReadProductInfo(CInt(rowIndex))
                ' Only a row whose column 1 yields a non-empty ItemId goes on to the shared gate
                ' and then to SaveRecord.
                If info.ItemId <> "" Then
                    If DirectCast(SetupHelpers.Telemetry, TimeRecord).Description = CStr(LookupResource(21124)) And DateTime.Compare(DirectCast(SetupHelpers.Telemetry, TimeRecord).EndTime, SetupHelpers.LastRunTime) > 0 Then
                        If SaveRecord(info) Then
                            Dim successDialog As New MessageDialog(CStr(LookupResource(21176)), CStr(LookupResource(3438)))
                            successDialog.ShowDialog()
                        Else
                            Dim failDialog As New MessageDialog(CStr(LookupResource(21190)), CStr(LookupResource(3438)))
                            failDialog.ShowDialog()
                        End If
                    Else
                        Dim expiredDialog As New MessageDialog(CStr(LookupResource(21134)), CStr(LookupResource(3438)))
                        expiredDialog.ShowDialog()
                        Return
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Resolves the integer keys used throughout this class through
        ''' ResourceTable.ResourceStrings.
        ''' </summary>
        Friend Shared Function LookupResource(e As Integer) As Object
            Return ResourceTable.ResourceStrings.jsj(e)
        End Function

        Friend Shared Function DeleteRange(e As Object, o As Object) As Boolean
            ' Both arguments are passed on unchanged, and the Boolean result picks the dialog in
            ' OnDeleteRangeClick.
            Return Global.Reporting.ReportQueries.DeleteRecord(e, o)
        End Function

        Friend Shared Function SaveRecord(e As Object) As Boolean
            Return Global.Database.OleDbDataHelper.SaveRecord(e)
        End Function
    End Class
End Namespace
