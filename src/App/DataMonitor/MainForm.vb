' Designer-generated partial main form that holds paging and filter state with starting defaults
' and releases its component container on disposal.
Imports System.Threading
Imports System.Web

Namespace App.DataMonitor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Dim components As Object
    Dim _dbConnection As Object = New AppSettings.SettingsStore(CType(2, Storage.LoadMode))
    Dim _headerHeight As Integer
    Dim _rowHeight As Integer
    Dim _filterText As Object = ""
    ''' <summary>
    ''' Paging starts on page 1 of zero pages, 1000 records per page, with no records counted yet.
    ''' </summary>
    Dim _recordCount As Integer = 0, _currentPage As Integer = 1, _pageCount As Integer = 0, _pageSize As Integer = 1000, _elapsedTicks As Long = 0L
    Dim _isLoaded As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running this in Finally means base disposal still happens if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
