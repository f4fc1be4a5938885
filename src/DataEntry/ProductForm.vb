' Part of a Windows Forms form class. The constructor builds the form's controls through
' InitializeComponent, and Dispose releases the component container before the base form cleans
' up. The fields hold the form's labels, hint text boxes, check boxes, group boxes and button,
' plus settings, filter, count, page, date and flag state, all set to starting values when the
' form is created.
Imports MySql.Data.MySqlClient
Imports System.Web.HttpUtility
Imports System.Threading
Imports SkinForm

Namespace DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class ProductForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The declared controls stay Nothing until InitializeComponent assigns them, so code that
    ''' touches them must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        ' Base Dispose sits in Finally so the form's own components are still released even if
        ' disposing components throws.
        Try
            ' When disposing is False, the managed components are skipped and only the base form's
            ' cleanup runs.
            If (disposing AndAlso (Me.components IsNot Nothing)) Then
                Me.components.Dispose()
            End If

        Finally
            MyBase.Dispose(disposing)
        End Try

    End Sub

    'Windows 窗体设计器所需的
    Private components As Object

    ''' <summary>
    ''' With WithEvents, any Handles clause for these controls attaches when the field is assigned,
    ''' and it moves to the new control if the field is reassigned.
    ''' </summary>
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox6 As HintTextBoxControls.HintTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox5 As HintTextBoxControls.HintTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents MyTextBox1 As HintTextBoxControls.HintTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents MyTextBox7 As HintTextBoxControls.HintTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents MyTextBox8 As HintTextBoxControls.HintTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CrystalButton2 As Buttons.CrystalButton
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents MyTextBox9 As HintTextBoxControls.HintTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox11 As HintTextBoxControls.HintTextBox
    Friend WithEvents MyTextBox10 As HintTextBoxControls.HintTextBox
    Friend WithEvents MyTextBox13 As HintTextBoxControls.HintTextBox
    Friend WithEvents MyTextBox12 As HintTextBoxControls.HintTextBox

    ''' <summary>
    ''' Each field gets its own SettingsStore instance, created with the same cached load mode.
    ''' </summary>
    Dim _connection As Object = New AppSettings.SettingsStore(Storage.LoadMode.Cached)
    Dim _dbConnection As Object = New AppSettings.SettingsStore(Storage.LoadMode.Cached)

    ''' <summary>
    ''' With no initializer, this and _rowHeight start at 0.
    ''' </summary>
    Dim _headerHeight As Integer
    Dim _rowHeight As Integer

    ''' <summary>
    ''' Starting values are an empty filter, zero records and pages, page 1, 1000 per page and
    ''' offset 0.
    ''' </summary>
    Dim _filterText As Object = ""
    Dim _recordCount As Integer = 0
    Dim _currentPage As Integer = 1
    Dim _pageCount As Integer = 0
    Dim _pageSize As Integer = 1000
    Dim _offset As Long = 0
    Dim _currentRecord As Object = New App.Session.SessionInfo()
    Dim _attemptCount As Long = 0

    Dim _recordFound As Boolean = False

    ''' <summary>
    ''' These two pickers are created with the form itself, not by InitializeComponent.
    ''' </summary>
    Dim _fromDate As Object = New System.Windows.Forms.DateTimePicker()
    Dim _tempDatePicker As Object = New System.Windows.Forms.DateTimePicker()

    ''' <summary>
    ''' Assigning Nothing to a DateTime stores DateTime.MinValue, not a null.
    ''' </summary>
    Dim _lastSyncDate As DateTime = Nothing
    Dim _isDirty As Boolean = True
End Class
End Namespace
