' The start page of the app. Each image card's Selected event calls a matching Open method on the
' AppShell form, so this form only routes navigation and does not build those pages. Every card,
' panel and footer image getter returns whatever GetMissingArt gives, so all states of all cards
' draw from one resource lookup. The record and data-source fields are created when the form is
' constructed.
Imports App.Reporting
Imports App.Timing
Imports App.Widgets
Imports App.Data
Imports bp

Namespace App.StartPage
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As Object

    Friend WithEvents ImageButton6 As ImageCard
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ImageButton8 As ImageCard
    Friend WithEvents ImageButton7 As ImageCard
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel

    Dim _isLoaded As Boolean = False
    ''' <summary>
    ''' Each MainForm instance gets its own Record, TimeRecord, ReportRecord and DataSource. The
    ''' fields are typed Object, so any member used on them is resolved by late binding at run time.
    ''' </summary>
    Dim _cacheStore As Object = New Record
    Dim _isClosing As Boolean = False
    Dim _isInitialized As Boolean = False
    Dim _sessionState As Object = New TimeRecord
    Dim _settingsStore As Object = New ReportRecord
    Dim _dataSource As Object = New DataSource

    ''' <summary>
    ''' VB runs the field initializers right after MyBase.New and before InitializeComponent, so all
    ''' four objects already exist while the designer setup runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from finalization, and the component list is
            ' left alone.
            If disposing AndAlso _components IsNot Nothing Then
                ' _components is typed Object, so Dispose is resolved by late binding at run
                ' time; an object with no Dispose member raises MissingMemberException here.
                _components.Dispose()
            End If
        Finally
            ' Because this sits in Finally, the base form still releases its handle even when the
            ' late-bound Dispose above throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' My.Forms.AppShell is the default AppShell instance. VB creates it on first access, so
    ''' clicking a card can create that shell form if none exists yet.
    ''' </summary>
    Private Sub ImageButton7_Selected(ByVal sender As Object, ByVal e As EventArgs) Handles ImageButton7.Selected
        My.Forms.AppShell.OpenFormsPage()
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, ties this handler to its card. Renaming a card
    ''' means updating this clause.
    ''' </summary>
    Private Sub ImageButton4_Selected(ByVal sender As Object, ByVal e As EventArgs) Handles ImageButton4.Selected
        My.Forms.AppShell.OpenForms2Page()
    End Sub

    Private Sub ImageButton8_Selected(ByVal sender As Object, ByVal e As EventArgs) Handles ImageButton8.Selected
        My.Forms.AppShell.OpenProductPage()
    End Sub

    Private Sub ImageButton5_Selected(ByVal sender As Object, ByVal e As EventArgs) Handles ImageButton5.Selected
        My.Forms.AppShell.OpenDataMonitorPage()
    End Sub

    Private Sub ImageButton3_Selected(ByVal sender As Object, ByVal e As EventArgs) Handles ImageButton3.Selected
        My.Forms.AppShell.OpenFavoritesPage()
    End Sub

    ''' <summary>
    ''' The integer is passed unchanged as the lookup key. There is no range check here, so the
    ''' table itself decides what happens with an out-of-range key.
    ''' </summary>
    Friend Shared Function GetCatalogItem(ByVal e As Integer) As Object
        Return ResourceTable.ResourceStrings.jsj(e)
    End Function

    ''' <summary>
    ''' The start page's art: its names are hidden and the art is not here, so each gives the
    ''' image resources' blank placeholder.
    ''' </summary>
    Private Shared Function GetMissingArt() As Image
        ' A Nothing culture makes ResourceManager use the current UI culture. DirectCast throws
        ' InvalidCastException if the stored object is not an Image, and a Nothing result passes
        ' through as Nothing.
        Return DirectCast(Resources.ImageResources.ResourceManager.GetObject("", Nothing), Image)
    End Function

    ''' <summary>
    ''' Normal, pressed and hover getters all return the same lookup, so the card shows no visual
    ''' change between states.
    ''' </summary>
    Friend Shared Function GetImageButton8Image() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton8PressedImage() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton8HoverImage() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetContentPanel11Image() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetFooterPanelImage() As Image
        Return GetMissingArt()
    End Function

    ''' <summary>
    ''' Each getter calls GetMissingArt again rather than caching, so every caller triggers a fresh
    ''' resource lookup.
    ''' </summary>
    Friend Shared Function GetImageButton3Image() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton3HoverImage() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton3PressedImage() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetContentPanel12Image() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton6Image() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton6HoverImage() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton6PressedImage() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton4Image() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton4HoverImage() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton4PressedImage() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton5Image() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton5HoverImage() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton5PressedImage() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton7Image() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton7HoverImage() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton7PressedImage() As Image
        Return GetMissingArt()
    End Function

    ''' <summary>
    ''' ImageButton1 and ImageButton2 have image getters here, but no handler in this form responds
    ''' to their Selected events.
    ''' </summary>
    Friend Shared Function GetImageButton1Image() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton1HoverImage() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton1PressedImage() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetContentPanel10Image() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton2Image() As Image
        Return GetMissingArt()
    End Function

    Friend Shared Function GetImageButton2HoverImage() As Image
        Return GetMissingArt()
    End Function

    ''' <summary>
    ''' This is the last image getter. Like the rest, it just forwards to GetMissingArt.
    ''' </summary>
    Friend Shared Function GetImageButton2PressedImage() As Image
        Return GetMissingArt()
    End Function

End Class
End Namespace
