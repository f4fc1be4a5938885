Imports App.Reporting
Imports App.Timing
Imports App.Widgets
Imports bc
Imports be
Imports bp

Namespace App.Forms3
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _resourceHandle As Object

    Friend WithEvents PngButtonLable6 As ImageCard
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' This is the Forms timer, so Tick runs on the UI thread and waits while that thread is busy.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents PngButtonLable8 As ImageCard
    Friend WithEvents PngButtonLable7 As ImageCard
    Friend WithEvents Panel4 As System.Windows.Forms.Panel

    Dim _isLoaded As Boolean = False
    ''' <summary>
    ''' These initializers run after MyBase.New and before InitializeComponent, so these objects
    ''' already exist when the controls are built.
    ''' </summary>
    Dim _cacheStore As Object = New Record
    Dim _isClosing As Boolean = False
    Dim _isInitialized As Boolean = False
    Dim _sessionState As Object = New TimeRecord
    Dim _settingsStore As Object = New ReportRecord
    Dim _dataSource As Object = New DataSource

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False when called from the finalizer, where other managed objects must
            ' not be touched.
            If disposing AndAlso _resourceHandle IsNot Nothing Then
                ' _resourceHandle is typed Object, so Dispose is resolved by late binding at run
                ' time; an object with no Dispose member raises MissingMemberException here.
                _resourceHandle.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form still releases its controls and handle even if
            ' disposing the object above throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
