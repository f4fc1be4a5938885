' Exports a DataGridView's DataTable to an Excel workbook, and loads the first sheet of a workbook
' back into a grid. On export, ExportGrid checks the table and asks the user for a path, then
' hands the table to BuildXlsTable. BuildXlsTable writes the header row and the data rows into an
' NPOI workbook held in memory, and SaveBytesToFile copies that buffer to disk. On import,
' LoadGridSafely binds the grid to the table that LoadTableFromFile builds, and LoadTableFromFile
' chooses the XSSF or HSSF reader by extension. Every message text, file extension, filter and
' sheet name comes from GetMessage.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports MessageDialogs

Namespace DataExport
Friend Class ExcelExporter

    ''' <summary>
    ''' datagridview导出到execl
    ''' </summary>
    Public Shared Function ExportGrid(ByVal senderObj As Object, Optional ByVal defaultFileName As String = "导出数据") As Boolean
        Dim openExcel As Boolean
        Dim dt As New DataTable
        Dim saveFileDialog As New SaveFileDialog         '建立SaveFileDialog类的实例，用于存放客户所指定保存文件的磁盘路径
        Dim fName As String
        Dim sFileExpandName As String

        ' The cast throws if the sender is not a DataGridView or if its DataSource is some other
        ' type, such as a BindingSource.
        dt = CType(CType(senderObj, DataGridView).DataSource, DataTable)

        '检查dataGridView中是否有数据
        If dt Is Nothing Then
            Dim rcNull As New MessageDialog(GetMessage(3416), GetMessage(3438))          '显示一个错误对话框
            rcNull.ShowDialog()
            Return False
        End If

        ' A bound table with no rows gets the same error dialog as a missing table, and nothing is
        ' written.
        If dt.Rows.Count <= 0 Then
            Dim rc As New MessageDialog(GetMessage(3416), GetMessage(3438))          '显示一个错误对话框
            rc.ShowDialog()
            Return False
        End If

        fName = ""

        With saveFileDialog
            .RestoreDirectory = True    '设置保存文件完成后回到原工作目录
            .AddExtension = True        '设置在用户输入的文件后增加扩展名
            .DefaultExt = GetMessage(3446)      '设置默认扩展名为Excel文件格式
            .Filter = GetMessage(3456)         '设置显示的文件格式
            .Title = GetMessage(3500)
            .FileName = defaultFileName
            If .ShowDialog() = DialogResult.OK Then
                fName = .FileName         '用户所指定保存文件的磁盘路径
            End If
        End With

        ' A cancelled dialog leaves fName empty, so this is empty too and the export stops. Right
        ' takes the last four characters, so "data.xls" gives ".xls" and "report.xlsx" gives
        ' "xlsx". The two resource strings tested next must match these four-character tails.
        sFileExpandName = Right(fName, 4)    '读取用户指定文件的扩展名

        If sFileExpandName = "" Then
            Return False
        End If

        If sFileExpandName = GetMessage(3514) Or sFileExpandName = GetMessage(3526) Then
            ' BuildXlsTable picks the workbook format from the file's extension.
            openExcel = BuildXlsTable(CType(senderObj, DataGridView).DataSource, fName)
        Else
            Return False
        End If

        Return openExcel
    End Function

    ''' <summary>
    ''' 将主窗体dataGridView中的数据导出到execl
    ''' </summary>
    Public Shared Function ExportTable(ByVal senderObj As Object, ByVal sFileName As Object) As Boolean
        ' The result of BuildXlsTable is not passed on to the caller.
        BuildXlsTable(CType(senderObj, DataGridView).DataSource, sFileName)
        Return True
    End Function

    ''' <summary>
    ''' 保存文件到磁盘，用于xls文件扩展名
    ''' A file whose extension is the one the loader reads as XSSF is written as XSSF, any other as
    ''' HSSF, so the loader opens what was written.
    ''' </summary>
    Public Shared Function BuildXlsTable(ByVal senderObj As Object, ByVal sFileName As Object) As Boolean
        '将DataTable数据按照excel格式存储到流中
        Dim xlsapp As NPOI.SS.UserModel.IWorkbook       '声明excel文件
        Dim xlsSheet As NPOI.SS.UserModel.ISheet        '声名工作薄
        Dim xlsRow As NPOI.SS.UserModel.IRow            '声名工作薄的行
        Dim j As Integer                 '列数
        Dim i As Integer                 '行数
        Dim xlsDataRow As NPOI.SS.UserModel.IRow        '数据行
        Dim k As Integer                 '数据列数

        ' Path.GetExtension keeps the leading dot, so its value differs from the four-character
        ' tail that ExportGrid tests.
        If Path.GetExtension(CStr(sFileName)) = GetMessage(3550) Then xlsapp = New XSSFWorkbook() Else xlsapp = New HSSFWorkbook()
        xlsSheet = xlsapp.CreateSheet(GetMessage(3538))                  '建立工作薄

        '第一行输出标题
        xlsRow = xlsSheet.CreateRow(0)
        ' The column names go in sheet row 0, so DataTable row i is written to sheet row i + 1. A
        ' table with 3 rows fills sheet rows 0 to 3.
        For j = 0 To CType(senderObj, DataTable).Columns.Count - 1
            xlsRow.CreateCell(j).SetCellValue(CType(senderObj, DataTable).Columns(j).ColumnName)       '设置第一行的列名
        Next

        For i = 0 To CType(senderObj, DataTable).Rows.Count - 1     '控制行数
            xlsDataRow = xlsSheet.CreateRow(i + 1)       '创建一行
            For k = 0 To CType(senderObj, DataTable).Columns.Count - 1     '控制列数
                ' Every value is written as text through ToString, so a DBNull becomes an empty
                ' cell and numbers lose their type.
                xlsDataRow.CreateCell(k).SetCellValue(CType(senderObj, DataTable).Rows(i)(k).ToString())        '设置单元格的值
            Next
        Next

        ' The whole workbook is built in memory first, so the file on disk is only created after
        ' serialization has succeeded.
        Dim fs As New MemoryStream()    '新建内存流
        xlsapp.Write(fs)            '保存到XLSAPP对象
        SaveBytesToFile(fs, sFileName)    '保存到磁盘
        xlsapp = Nothing
        fs.Close()
        fs.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' 输出内存流到磁盘
    ''' </summary>
    Public Shared Function SaveBytesToFile(ByVal oStream, ByVal FileName) As Boolean
        Dim data As Byte()
        Dim fs As FileStream
        Dim Res As Boolean

        ' FileMode.Create truncates an existing file of the same name. The stream must be a
        ' MemoryStream, because ToArray copies its entire contents whatever the current position
        ' is.
        fs = New FileStream(CStr(FileName), FileMode.Create, FileAccess.Write)
        ' The file is closed even when Write or Flush throws.
        Try
            data = CType(oStream, MemoryStream).ToArray()
            fs.Write(data, 0, data.Length)
            fs.Flush()
        Finally
            fs.Close()
            fs.Dispose()
        End Try
        data = Nothing
        ' True is returned whenever no exception escapes; failures reach the caller as exceptions.
        Res = True

        Return Res
    End Function

    ''' <summary>
    ''' 从excel文件读取数据到dataGridView
    ''' </summary>
    Public Shared Function LoadGridSafely(ByVal senderObj As Object, ByVal fileName As Object) As Boolean
        Dim ok As Boolean
        Dim retried As Boolean

        ' If loading or binding throws, the load is repeated once with a fresh flag. An exception
        ' from the repeat is not caught here.
        Try
            CType(senderObj, DataGridView).DataSource = LoadTableFromFile(fileName, ok)
            LoadGridSafely = ok
        Catch ex As Exception
            CType(senderObj, DataGridView).DataSource = LoadTableFromFile(fileName, retried)
            LoadGridSafely = retried
        End Try

        senderObj = Nothing
    End Function

    ''' <summary>
    ''' 读取xlsx或xls文件的第一个工作薄到DataTable，第一行作为列名
    ''' </summary>
    Public Shared Function LoadTableFromFile(ByVal fileName As Object, ByRef success As Boolean) As DataTable
        Dim ext As String
        Dim filePath As String

        ' The flag starts false, so every early exit reports failure without setting it again.
        success = False
        filePath = CStr(fileName)
        ext = Path.GetExtension(CStr(fileName))    '读取文件的扩展名

        Try
            If ext = GetMessage(3550) Then
                Try
                    Dim workbook As XSSFWorkbook
                    Using file As New FileStream(filePath, FileMode.Open, FileAccess.Read)
                        workbook = New XSSFWorkbook(CType(file, Stream))
                    End Using
                    Dim sheet As XSSFSheet = CType(workbook.GetSheetAt(0), XSSFSheet)
                    Dim rows As IEnumerator = CType(sheet.GetRowEnumerator(), IEnumerator)
                    Dim table As New DataTable()
                    Dim j As Integer
                    ' NPOI's LastCellNum is the last cell index plus one. A header with 3 cells
                    ' gives columns 0 to 2. A missing header row or header cell throws, and the
                    ' catch below reports it.
                    For j = 0 To sheet.GetRow(0).LastCellNum - 1       '第一行作为列名
                        table.Columns.Add(sheet.GetRow(0).GetCell(j).StringCellValue)
                    Next
                    ' The enumerator yields only rows that physically exist, and the header row
                    ' comes first. That row is added as data here and removed after the loop.
                    While rows.MoveNext()
                        Dim row As XSSFRow = CType(rows.Current, XSSFRow)
                        Dim dr As DataRow = table.NewRow()
                        Dim i As Integer
                        For i = 0 To row.LastCellNum - 1
                            Dim cell As XSSFCell = CType(row.GetCell(i), XSSFCell)
                            If cell Is Nothing Then
                                ' If a data row has more cells than the header has columns, this
                                ' indexer throws, and the whole load ends in the error dialog.
                                dr(i) = Nothing
                            Else
                                dr(i) = cell.ToString()
                            End If
                        Next
                        table.Rows.Add(dr)
                    End While
                    ' A sheet with only a header row leaves an empty table that still has its
                    ' columns.
                    table.Rows.RemoveAt(0)      '去掉列名行
                    success = True
                    Return table
                Catch ex As Exception
                    success = False
                    Dim rc As New MessageDialog(GetMessage(3564), GetMessage(3438))
                    rc.ShowDialog()
                End Try
            ElseIf ext = GetMessage(3514) Then
                ' This branch repeats the XSSF steps with the HSSF types.
                Try
                    Dim workbook As HSSFWorkbook
                    Using file As New FileStream(filePath, FileMode.Open, FileAccess.Read)
                        workbook = New HSSFWorkbook(CType(file, Stream))
                    End Using
                    Dim sheet As HSSFSheet = CType(workbook.GetSheetAt(0), HSSFSheet)
                    Dim rows As IEnumerator = CType(sheet.GetRowEnumerator(), IEnumerator)
                    Dim table As New DataTable()
                    Dim j As Integer
                    For j = 0 To sheet.GetRow(0).LastCellNum - 1       '第一行作为列名
                        table.Columns.Add(sheet.GetRow(0).GetCell(j).StringCellValue)
                    Next
                    While rows.MoveNext()
                        Dim row As HSSFRow = CType(rows.Current, HSSFRow)
                        Dim dr As DataRow = table.NewRow()
                        Dim i As Integer
                        For i = 0 To row.LastCellNum - 1
                            Dim cell As HSSFCell = CType(row.GetCell(i), HSSFCell)
                            If cell Is Nothing Then
                                dr(i) = Nothing
                            Else
                                dr(i) = cell.ToString()
                            End If
                        Next
                        table.Rows.Add(dr)
                    End While
                    table.Rows.RemoveAt(0)      '去掉列名行
                    success = True
                    Return table
                Catch ex As Exception
                    success = False
                    Dim rc As New MessageDialog(GetMessage(3564), GetMessage(3438))
                    rc.ShowDialog()
                End Try
            Else
                success = False
                ' An extension that matches neither resource string fails without the file being
                ' opened.
                Dim rc As New MessageDialog(GetMessage(3580), GetMessage(3438))
                rc.ShowDialog()
            End If
        Catch ex As Exception
            success = False
            Dim rc As New MessageDialog(GetMessage(3580), GetMessage(3438))
            rc.ShowDialog()
        End Try

        ' Every failure path ends here with success false, so callers bind Nothing to the grid.
        Return Nothing
    End Function

    Friend Shared Function GetMessage(ByVal id As Integer) As String
        ' Looks up the id in ResourceTable.ResourceStrings.jsj and converts the result with CStr.
        Return CStr(ResourceTable.ResourceStrings.jsj(id))
    End Function
End Class
End Namespace
