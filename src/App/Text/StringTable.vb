' Keeps a two-row table of strings loaded from numbered resource entries, and a stored mode of 1
' or 2 picks which row lookups return. The constructor starts the bootstrapper, reads the mode
' from a settings file and clamps it, then fills columns 1 to 104 of rows 1 and 2. GetString
' returns the cell at a column in the current mode's row. FindIndex matches a text against row 1
' and returns the same column from the mode's row. Setting Mode saves the new value to the same
' setting and sends it as text to the notice host.
Namespace App.Text
Partial Friend Class StringTable

    ''' <summary>
    ''' Typed as Object, but the constructor stores a String(2, 400) array here and the helpers cast
    ''' it back. Only rows 1 and 2 and columns 1 to 104 are filled; row 0, column 0 and columns 105
    ''' to 400 stay Nothing.
    ''' </summary>
    Private cells As Object
    ''' <summary>
    ''' Row index into cells used by every lookup. The constructor keeps it at 1 or 2, but the Mode
    ''' setter stores whatever value it is given.
    ''' </summary>
    Private modeValue As Integer

    ''' <summary>
    ''' Order matters here. The bootstrapper starts before any resource or settings read, and cells
    ''' is created before the SetCell calls that write into it.
    ''' </summary>
    Public Sub New()
        Initialize()
        RegisterInstance(Me)
        Me.cells = New String(2, 400) {}
        ' Val parses the stored text, rounding goes to even, and CInt converts the result. So "2"
        ' gives 2, "1.6" gives 2, "2.5" gives 2 and "0.4" gives 0. Text that Val cannot read as a
        ' number gives 0.
        Me.modeValue = CInt(RoundValue(ToNumber(ReadSetting(Maintenance.SetupHelpers.InstallPath, LoadEntry(3804), LoadEntry(6350), ""))))
        ' Any value outside 1 to 2 falls back to 1, for example 0 from an unreadable setting or 3.
        ' This leaves a valid row after construction.
        Dim outOfRange As Boolean = Me.modeValue < 1 Or Me.modeValue > 2
        If outOfRange Then
            Me.modeValue = 1
        End If

        ' Each column pairs a row-1 entry, which FindIndex matches against, with a row-2 entry.
        ' The mode switches between these two rows.
        SetCell(Me.cells, 1, 1, LoadEntry(6382))
        SetCell(Me.cells, 2, 1, LoadEntry(6390))
        SetCell(Me.cells, 1, 2, LoadEntry(6410))
        SetCell(Me.cells, 2, 2, LoadEntry(6418))
        SetCell(Me.cells, 1, 3, LoadEntry(6432))
        SetCell(Me.cells, 2, 3, LoadEntry(6440))
        SetCell(Me.cells, 1, 4, LoadEntry(6458))
        SetCell(Me.cells, 2, 4, LoadEntry(6466))
        SetCell(Me.cells, 1, 5, LoadEntry(6480))
        SetCell(Me.cells, 2, 5, LoadEntry(6488))
        SetCell(Me.cells, 1, 6, LoadEntry(6508))
        SetCell(Me.cells, 2, 6, LoadEntry(6516))
        SetCell(Me.cells, 1, 7, LoadEntry(6536))
        SetCell(Me.cells, 2, 7, LoadEntry(6544))
        SetCell(Me.cells, 1, 8, LoadEntry(6556))
        SetCell(Me.cells, 2, 8, LoadEntry(6564))
        SetCell(Me.cells, 1, 9, LoadEntry(6578))
        SetCell(Me.cells, 2, 9, LoadEntry(6586))
        SetCell(Me.cells, 1, 10, LoadEntry(6598))
        SetCell(Me.cells, 2, 10, LoadEntry(6614))
        SetCell(Me.cells, 1, 11, LoadEntry(6680))
        SetCell(Me.cells, 2, 11, LoadEntry(6688))
        SetCell(Me.cells, 1, 12, LoadEntry(6700))
        ' This row-2 cell reuses the entry number of column 1, so columns 1 and 12 give the same
        ' text in mode 2.
        SetCell(Me.cells, 2, 12, LoadEntry(6390))
        SetCell(Me.cells, 1, 13, LoadEntry(6712))
        SetCell(Me.cells, 2, 13, LoadEntry(6724))
        SetCell(Me.cells, 1, 14, LoadEntry(6742))
        SetCell(Me.cells, 2, 14, LoadEntry(6754))
        SetCell(Me.cells, 1, 15, LoadEntry(6772))
        SetCell(Me.cells, 2, 15, LoadEntry(6784))
        SetCell(Me.cells, 1, 16, LoadEntry(6800))
        SetCell(Me.cells, 2, 16, LoadEntry(6440))
        SetCell(Me.cells, 1, 17, LoadEntry(6812))
        SetCell(Me.cells, 2, 17, LoadEntry(6820))
        SetCell(Me.cells, 1, 18, LoadEntry(6836))
        SetCell(Me.cells, 2, 18, LoadEntry(6844))
        SetCell(Me.cells, 1, 19, LoadEntry(6866))
        SetCell(Me.cells, 2, 19, LoadEntry(6894))
        SetCell(Me.cells, 1, 20, LoadEntry(6936))
        SetCell(Me.cells, 2, 20, LoadEntry(6948))
        SetCell(Me.cells, 1, 21, LoadEntry(6988))
        SetCell(Me.cells, 2, 21, LoadEntry(6996))
        SetCell(Me.cells, 1, 22, LoadEntry(7014))
        SetCell(Me.cells, 2, 22, LoadEntry(7028))
        SetCell(Me.cells, 1, 23, LoadEntry(7068))
        SetCell(Me.cells, 2, 23, LoadEntry(7080))
        SetCell(Me.cells, 1, 24, LoadEntry(7116))
        SetCell(Me.cells, 2, 24, LoadEntry(7130))
        SetCell(Me.cells, 1, 25, LoadEntry(7166))
        SetCell(Me.cells, 2, 25, LoadEntry(7178))
        SetCell(Me.cells, 1, 26, LoadEntry(7210))
        SetCell(Me.cells, 2, 26, LoadEntry(7224))
        SetCell(Me.cells, 1, 27, LoadEntry(7274))
        SetCell(Me.cells, 2, 27, LoadEntry(7288))
        SetCell(Me.cells, 1, 28, LoadEntry(7330))
        SetCell(Me.cells, 2, 28, LoadEntry(7340))
        SetCell(Me.cells, 1, 29, LoadEntry(7350))
        SetCell(Me.cells, 2, 29, LoadEntry(7360))
        SetCell(Me.cells, 1, 30, LoadEntry(7380))
        SetCell(Me.cells, 2, 30, LoadEntry(7390))
        SetCell(Me.cells, 1, 31, LoadEntry(7412))
        SetCell(Me.cells, 2, 31, LoadEntry(7422))
        SetCell(Me.cells, 1, 32, LoadEntry(7448))
        SetCell(Me.cells, 2, 32, LoadEntry(7456))
        SetCell(Me.cells, 1, 33, LoadEntry(7472))
        SetCell(Me.cells, 2, 33, LoadEntry(7498))
        SetCell(Me.cells, 1, 34, LoadEntry(7562))
        SetCell(Me.cells, 2, 34, LoadEntry(7574))
        SetCell(Me.cells, 1, 35, LoadEntry(7604))
        SetCell(Me.cells, 2, 35, LoadEntry(7612))
        SetCell(Me.cells, 1, 36, LoadEntry(7626))
        SetCell(Me.cells, 2, 36, LoadEntry(7640))
        SetCell(Me.cells, 1, 37, LoadEntry(7690))
        SetCell(Me.cells, 2, 37, LoadEntry(7702))
        SetCell(Me.cells, 1, 38, LoadEntry(7732))
        SetCell(Me.cells, 2, 38, LoadEntry(7744))
        SetCell(Me.cells, 1, 39, LoadEntry(7772))
        SetCell(Me.cells, 2, 39, LoadEntry(7782))
        SetCell(Me.cells, 1, 40, LoadEntry(7808))
        SetCell(Me.cells, 2, 40, LoadEntry(7818))
        SetCell(Me.cells, 1, 41, LoadEntry(7850))
        SetCell(Me.cells, 2, 41, LoadEntry(7862))
        SetCell(Me.cells, 1, 42, LoadEntry(7884))
        SetCell(Me.cells, 2, 42, LoadEntry(7896))
        SetCell(Me.cells, 1, 43, LoadEntry(7936))
        SetCell(Me.cells, 2, 43, LoadEntry(7948))
        SetCell(Me.cells, 1, 44, LoadEntry(7978))
        SetCell(Me.cells, 2, 44, LoadEntry(7990))
        SetCell(Me.cells, 1, 45, LoadEntry(8004))
        SetCell(Me.cells, 2, 45, LoadEntry(8016))
        SetCell(Me.cells, 1, 46, LoadEntry(8048))
        SetCell(Me.cells, 2, 46, LoadEntry(8054))
        SetCell(Me.cells, 1, 47, LoadEntry(8062))
        SetCell(Me.cells, 2, 47, LoadEntry(8070))
        SetCell(Me.cells, 1, 48, LoadEntry(8084))
        SetCell(Me.cells, 2, 48, LoadEntry(8092))
        SetCell(Me.cells, 1, 49, LoadEntry(8108))
        SetCell(Me.cells, 2, 49, LoadEntry(8124))
        SetCell(Me.cells, 1, 50, LoadEntry(8144))
        SetCell(Me.cells, 2, 50, LoadEntry(8156))
        SetCell(Me.cells, 1, 51, LoadEntry(8186))
        SetCell(Me.cells, 2, 51, LoadEntry(8198))
        SetCell(Me.cells, 1, 52, LoadEntry(8232))
        SetCell(Me.cells, 2, 52, LoadEntry(8244))
        SetCell(Me.cells, 1, 53, LoadEntry(8268))
        SetCell(Me.cells, 2, 53, LoadEntry(8276))
        SetCell(Me.cells, 1, 54, LoadEntry(8300))
        SetCell(Me.cells, 2, 54, LoadEntry(8308))
        SetCell(Me.cells, 1, 55, LoadEntry(8320))
        SetCell(Me.cells, 2, 55, LoadEntry(8332))
        SetCell(Me.cells, 1, 56, LoadEntry(8352))
        SetCell(Me.cells, 2, 56, LoadEntry(8364))
        SetCell(Me.cells, 1, 57, LoadEntry(8384))
        SetCell(Me.cells, 2, 57, LoadEntry(8400))
        ' Column 58 repeats both entries of column 11. FindIndex scans upward and stops at column
        ' 11, so it never returns this column for that key.
        SetCell(Me.cells, 1, 58, LoadEntry(6680))
        SetCell(Me.cells, 2, 58, LoadEntry(6688))
        SetCell(Me.cells, 1, 59, LoadEntry(8426))
        SetCell(Me.cells, 2, 59, LoadEntry(8440))
        SetCell(Me.cells, 1, 60, LoadEntry(8462))
        SetCell(Me.cells, 2, 60, LoadEntry(8476))
        SetCell(Me.cells, 1, 61, LoadEntry(8504))
        SetCell(Me.cells, 2, 61, LoadEntry(8512))
        SetCell(Me.cells, 1, 62, LoadEntry(8528))
        SetCell(Me.cells, 2, 62, LoadEntry(8540))
        SetCell(Me.cells, 1, 63, LoadEntry(8580))
        SetCell(Me.cells, 2, 63, LoadEntry(8592))
        SetCell(Me.cells, 1, 64, LoadEntry(8626))
        SetCell(Me.cells, 2, 64, LoadEntry(8634))
        SetCell(Me.cells, 1, 65, LoadEntry(8654))
        SetCell(Me.cells, 2, 65, LoadEntry(7340))
        SetCell(Me.cells, 1, 66, LoadEntry(8662))
        SetCell(Me.cells, 2, 66, LoadEntry(8674))
        SetCell(Me.cells, 1, 67, LoadEntry(8700))
        SetCell(Me.cells, 2, 67, LoadEntry(8708))
        SetCell(Me.cells, 1, 68, LoadEntry(8720))
        SetCell(Me.cells, 2, 68, LoadEntry(8728))
        SetCell(Me.cells, 1, 69, LoadEntry(8740))
        SetCell(Me.cells, 2, 69, LoadEntry(8748))
        SetCell(Me.cells, 1, 70, LoadEntry(8764))
        SetCell(Me.cells, 2, 70, LoadEntry(8776))
        SetCell(Me.cells, 1, 71, LoadEntry(8802))
        SetCell(Me.cells, 2, 71, LoadEntry(8810))
        SetCell(Me.cells, 1, 72, LoadEntry(8820))
        SetCell(Me.cells, 2, 72, LoadEntry(8828))
        SetCell(Me.cells, 1, 73, LoadEntry(8844))
        SetCell(Me.cells, 2, 73, LoadEntry(8852))
        SetCell(Me.cells, 1, 74, LoadEntry(8868))
        SetCell(Me.cells, 2, 74, LoadEntry(8876))
        SetCell(Me.cells, 1, 75, LoadEntry(8900))
        SetCell(Me.cells, 2, 75, LoadEntry(8912))
        SetCell(Me.cells, 1, 76, LoadEntry(8928))
        SetCell(Me.cells, 2, 76, LoadEntry(8940))
        SetCell(Me.cells, 1, 77, LoadEntry(8964))
        SetCell(Me.cells, 2, 77, LoadEntry(8980))
        SetCell(Me.cells, 1, 78, LoadEntry(9016))
        SetCell(Me.cells, 2, 78, LoadEntry(9044))
        SetCell(Me.cells, 1, 79, LoadEntry(9096))
        SetCell(Me.cells, 2, 79, LoadEntry(9112))
        SetCell(Me.cells, 1, 80, LoadEntry(9132))
        SetCell(Me.cells, 2, 80, LoadEntry(9140))
        SetCell(Me.cells, 1, 81, LoadEntry(9156))
        SetCell(Me.cells, 2, 81, LoadEntry(9168))
        SetCell(Me.cells, 1, 82, LoadEntry(9194))
        SetCell(Me.cells, 2, 82, LoadEntry(9210))
        SetCell(Me.cells, 1, 83, LoadEntry(9252))
        SetCell(Me.cells, 2, 83, LoadEntry(9268))
        SetCell(Me.cells, 1, 84, LoadEntry(9306))
        SetCell(Me.cells, 2, 84, LoadEntry(9320))
        SetCell(Me.cells, 1, 85, LoadEntry(9350))
        SetCell(Me.cells, 2, 85, LoadEntry(9360))
        SetCell(Me.cells, 1, 86, LoadEntry(9388))
        SetCell(Me.cells, 2, 86, LoadEntry(9402))
        SetCell(Me.cells, 1, 87, LoadEntry(9438))
        SetCell(Me.cells, 2, 87, LoadEntry(9450))
        SetCell(Me.cells, 1, 88, LoadEntry(9476))
        SetCell(Me.cells, 2, 88, LoadEntry(9488))
        SetCell(Me.cells, 1, 89, LoadEntry(9518))
        SetCell(Me.cells, 2, 89, LoadEntry(9534))
        SetCell(Me.cells, 1, 90, LoadEntry(9570))
        SetCell(Me.cells, 2, 90, LoadEntry(9584))
        SetCell(Me.cells, 1, 91, LoadEntry(9598))
        SetCell(Me.cells, 2, 91, LoadEntry(8912))
        SetCell(Me.cells, 1, 92, LoadEntry(9606))
        SetCell(Me.cells, 2, 92, LoadEntry(9618))
        SetCell(Me.cells, 1, 93, LoadEntry(9646))
        SetCell(Me.cells, 2, 93, LoadEntry(9660))
        SetCell(Me.cells, 1, 94, LoadEntry(9692))
        SetCell(Me.cells, 2, 94, LoadEntry(9706))
        SetCell(Me.cells, 1, 95, LoadEntry(9742))
        SetCell(Me.cells, 2, 95, LoadEntry(9754))
        SetCell(Me.cells, 1, 96, LoadEntry(9778))
        SetCell(Me.cells, 2, 96, LoadEntry(9790))
        SetCell(Me.cells, 1, 97, LoadEntry(9802))
        SetCell(Me.cells, 2, 97, LoadEntry(9814))
        SetCell(Me.cells, 1, 98, LoadEntry(9844))
        SetCell(Me.cells, 2, 98, LoadEntry(9856))
        SetCell(Me.cells, 1, 99, LoadEntry(9880))
        SetCell(Me.cells, 2, 99, LoadEntry(9892))
        SetCell(Me.cells, 1, 100, LoadEntry(9930))
        SetCell(Me.cells, 2, 100, LoadEntry(9946))
        SetCell(Me.cells, 1, 101, LoadEntry(10004))
        SetCell(Me.cells, 2, 101, LoadEntry(10016))
        SetCell(Me.cells, 1, 102, LoadEntry(10044))
        SetCell(Me.cells, 2, 102, LoadEntry(10056))
        SetCell(Me.cells, 1, 103, LoadEntry(10100))
        SetCell(Me.cells, 2, 103, LoadEntry(10120))
        SetCell(Me.cells, 1, 104, LoadEntry(10180))
        SetCell(Me.cells, 2, 104, LoadEntry(10188))
    End Sub

    Public Property Mode() As Integer
        Get
            '返回指针
            Return Me.modeValue
        End Get
        Set(ByVal value As Integer)
            '设置指针
            '如果指针和设置里的值不一样则修改设置里的值
            Dim changed As Boolean

            changed = Not (Me.modeValue = value)
            If Not changed Then
                Return
            End If

            ' Nothing here checks the range, so callers must pass 1 or 2. The value becomes the
            ' row index in GetString and FindIndex, and 3 or more, or a negative value, makes the
            ' array access throw.
            Me.modeValue = value
            ' The value is written under the same section and key the constructor reads, so the
            ' chosen mode comes back on the next construction.
            WriteSetting(Maintenance.SetupHelpers.InstallPath, LoadEntry(3804), LoadEntry(6350), FormatInt(Me.modeValue))
            ' The new mode is also written as text to the notice host.
            StoreValue(Maintenance.SetupHelpers.NoticeHost, FormatInt(Me.modeValue))
        End Set
    End Property

    ''' <summary>
    ''' The column number is the same one used when filling cells in the constructor.
    ''' </summary>
    Public Function GetString(ByVal line As Integer) As String
        '返回位于line的行数据
        Dim inRange As Boolean

        ' Accepts 1 to 399 and returns an empty string otherwise. Columns 105 to 399 pass this
        ' check but were never filled, so they return Nothing.
        inRange = line > 0 And line < 400
        If Not inRange Then
            Return ""
        End If

        Return DirectCast(GetCell(Me.cells, GetMode(Me), line), String)
    End Function

    ''' <summary>
    ''' Returns text, not a position. It finds the first column whose row-1 entry equals text and
    ''' returns that column's entry in the mode's row. If nothing matches, it returns text itself.
    ''' </summary>
    Public Function FindIndex(ByVal text As String) As String
        Dim notEmpty As Boolean
        Dim found As Boolean

        ' StrComp treats Nothing like an empty string, so Nothing input also returns early here.
        notEmpty = Not (CompareText(text, "", False) = 0)
        If Not notEmpty Then
            Return ""
        End If

        ' UBound with dimension 2 gives 400, so the scan covers column 0 and the unfilled columns
        ' too. Those hold Nothing and cannot equal a non-empty text.
        For index As Integer = 0 To GetUpperBound(Me.cells, 2)
            ' The comparison is binary, so matching is exact and case-sensitive.
            found = CompareText(GetCell(Me.cells, 1, index), text, False) = 0
            If found Then
                ' In mode 1 this returns the matched row-1 entry itself, so the result equals the
                ' input.
                Return DirectCast(GetCell(Me.cells, GetMode(Me), index), String)
            End If
        Next

        ' Unknown text passes through unchanged.
        Return text
    End Function

    Friend Shared Sub Initialize()
        Bootstrap.Bootstrapper.Start()
    End Sub

    ''' <summary>
    ''' Every number passed here is fixed in this class: the settings section, the key and each
    ''' cell's entry.
    ''' </summary>
    Friend Shared Function LoadEntry(ByVal index As Integer) As Object
        Return ResourceTable.ResourceStrings.Lookup(index)
    End Function

    Friend Shared Function ReadSetting(ByVal appName As Object, ByVal section As Object, ByVal key As Object, ByVal defaultValue As Object) As Object
        Return IniFiles.RecordReader.Read(appName, section, key, defaultValue)
    End Function

    ''' <summary>
    ''' DirectCast requires a String. Val then reads only a leading number, so "2x" gives 2 and "x2"
    ''' gives 0.
    ''' </summary>
    Friend Shared Function ToNumber(ByVal value As Object) As Double
        Return Val(DirectCast(value, String))
    End Function

    ''' <summary>
    ''' Math.Round defaults to rounding halves to even, so 1.5 and 2.5 both give 2 and 0.5 gives 0.
    ''' </summary>
    Friend Shared Function RoundValue(ByVal value As Double) As Double
        Return Math.Round(value)
    End Function

    ''' <summary>
    ''' CStr gives plain decimal text, for example "2". ToNumber parses this back to the same value,
    ''' so a written mode reads back unchanged.
    ''' </summary>
    Friend Shared Function FormatInt(ByVal value As Integer) As Object
        Return CStr(value)
    End Function

    ''' <summary>
    ''' The Mode setter passes the same location arguments that the constructor gives ReadSetting.
    ''' </summary>
    Friend Shared Function WriteSetting(ByVal appName As Object, ByVal section As Object, ByVal key As Object, ByVal setting As Object) As Long
        Return IniFiles.RecordReader.Write(appName, section, key, setting)
    End Function

    ''' <summary>
    ''' The target must be a Notifications.DialogHost and the value a String, or the casts throw.
    ''' </summary>
    Friend Shared Sub StoreValue(ByVal target As Object, ByVal value As Object)
        CType(target, Notifications.DialogHost).SendText(DirectCast(value, String))
    End Sub

    Friend Shared Function GetMode(ByVal table As Object) As Integer
        Return CType(table, StringTable).Mode
    End Function

    ''' <summary>
    ''' True selects case-insensitive text comparison and False selects binary comparison. Every
    ''' caller in this class passes False.
    ''' </summary>
    Friend Shared Function CompareText(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Integer
        Return StrComp(DirectCast(left, String), DirectCast(right, String), If(textCompare, CompareMethod.Text, CompareMethod.Binary))
    End Function

    ''' <summary>
    ''' UBound counts dimensions from 1, so 2 selects the column dimension of cells.
    ''' </summary>
    Friend Shared Function GetUpperBound(ByVal values As Object, ByVal dimension As Integer) As Integer
        Return UBound(CType(values, Array), dimension)
    End Function

    ''' <summary>
    ''' Casts the Object-typed table back to a two-dimensional String array. The index order is row
    ''' then column, as in GetCell.
    ''' </summary>
    Friend Shared Sub SetCell(ByVal values As Object, ByVal row As Integer, ByVal index As Integer, ByVal value As Object)
        CType(values, String(,))(row, index) = DirectCast(value, String)
    End Sub

    ''' <summary>
    ''' Returns Nothing for a cell never assigned. A row outside 0 to 2 or an index outside 0 to 400
    ''' throws.
    ''' </summary>
    Friend Shared Function GetCell(ByVal values As Object, ByVal row As Integer, ByVal index As Integer) As Object
        Return CType(values, String(,))(row, index)
    End Function

    Friend Shared Sub RegisterInstance(ByVal o As Object)
    End Sub

End Class
End Namespace
