Imports System.Threading
Imports System.Web

Namespace App.DataMonitor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Dim _disposableResource As Object
    Friend WithEvents _progressBar As bq.ProgressControl
    Friend WithEvents _resultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _filterPanel As bp.PanelControl
    Friend WithEvents _bottomSplitter As System.Windows.Forms.Splitter
    Friend WithEvents _refreshButton As DraggableImage.DraggableImageControl
    Friend WithEvents _priceLabel As System.Windows.Forms.Label
    Friend WithEvents _detailPanel As bp.PanelControl
    Friend WithEvents _hintLabel As System.Windows.Forms.Label
    Friend WithEvents _startButton As System.Windows.Forms.Button
    Friend WithEvents _stopButton As System.Windows.Forms.Button
    Friend WithEvents _urlTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _browseButton As System.Windows.Forms.Button
    Friend WithEvents _fromDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents _urlLabel As System.Windows.Forms.Label
    Friend WithEvents _priceTextBox As HintTextBoxControls.HintTextBox
    Friend WithEvents _addButton As Buttons.CrystalButton
    Friend WithEvents _titleLabel As System.Windows.Forms.Label
    Friend WithEvents _toDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents _topSplitter As System.Windows.Forms.Splitter
    Friend WithEvents _summaryPanel As bp.PanelControl
    Friend WithEvents _rowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _openProductMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _addFavoriteMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Field initializers run before the constructor body, so this store exists before
    ''' InitializeComponent creates the controls.
    ''' </summary>
    Dim _dbConnection As Object = New AppSettings.SettingsStore(CType(2, q.df.LoadMode))
    Dim _pageIndex As Integer
    Dim _pageIndex2 As Integer
    Dim _filterText As Object = ""
    Dim _itemIndex As Integer = 0, _currentPage As Integer = 1, _fetchedCount As Integer = 0, _intervalMs As Integer = 1000, _elapsedTicks As Long = 0L
    Dim _isLoaded As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed resources are released only on an explicit dispose, not during finalization.
            If disposing AndAlso _disposableResource IsNot Nothing Then
                ' The field is typed Object, so this Dispose call is resolved at run time, which
                ' needs Option Strict Off.
                _disposableResource.Dispose()
            End If
        Finally
            ' Runs in Finally so the form and its components are still released even if the
            ' resource's Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
