' Hosts the application's main window, whose TabControl1 holds child forms as tab pages, with
' custom buttons to minimize, maximize, close, lock and open views. On load it registers
' dialog-host callbacks and opens the start page. It also starts a background store check that
' ends the program if the check fails, and arms Timer3 to show a login dialog when the stored lock
' flag reads 1. Each view is opened through its form field, tab-page field and flag, so a second
' request brings the existing tab forward instead of building a new form. Closing the shell by any
' route stops the whole program.
Imports System.ComponentModel

Namespace MainWindow
    Partial Class AppShell

        ''' <summary>
        ''' InitializeComponent must run first so that TabControl1 exists before the tab-shape
        ''' handler is attached to it.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            AddHandler TabControl1.GetTabRegion, AddressOf TabControl1_GetTabRegion
        End Sub

        '添加选项卡窗体各个模块变量
        Public StartTabPage As Object
        ''' <summary>
        ''' Set when Load adds the start page, so the start page tab is added only while this is
        ''' still False.
        ''' </summary>
        Public StartViewOpened As Boolean
        ''' <summary>
        ''' Written by DoWork on the worker thread and read by RunWorkerCompleted on the UI thread
        ''' once the work has ended; it is False after any exception.
        ''' </summary>
        Public StoresValid As Boolean

        ''' <summary>
        ''' Each view has a form, the tab page that holds it, and a flag. Once the flag is True, the
        ''' view's buttons bring that tab forward instead of creating another form. The view's own
        ''' FormClosing sets its flag back to False.
        ''' </summary>
        Public FormsView, FormsTabPage As Object
        Public FormsViewOpened As Boolean

        Public Forms2View, Forms2TabPage As Object
        Public Forms2ViewOpened As Boolean

        Public ProductView, ProductTabPage As Object
        Public ProductViewOpened As Boolean

        Public DataMonitorView, DataMonitorTabPage As Object
        Public DataMonitorViewOpened As Boolean

        Public FavoritesView, FavoritesTabPage As Object
        Public FavoritesViewOpened As Boolean

        '实现窗体拖动
        Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
        Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

        ''' <summary>
        ''' Releases the mouse capture held by the pressed control, then sends a message to this
        ''' window's handle so the window follows the mouse; the MouseMove handlers call it only
        ''' while the left button is held.
        ''' </summary>
        Private Sub MoveWindow()
            ReleaseCapture()
            SendMessage(Me.Handle, &HA1, 2, 0)
        End Sub

        ''' <summary>
        ''' End stops the program at once, so the confirmed close buttons and any other close of
        ''' this window end the whole application.
        ''' </summary>
        Private Sub AppShell_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
            End
        End Sub

        Private Sub AppShell_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.KeyPreview = True
            ' MaximizedBounds is set to the working area of the screen showing this form, so a
            ' maximized window leaves the taskbar visible.
            Me.MaximizedBounds = Screen.GetWorkingArea(Me)
            ' The close callback is registered before ResetView and the result callback before
            ' RefreshView; later closes and results from the dialog host rerun these same steps.
            Maintenance.SetupHelpers.NoticeHost.AddCloseCallback(New Notifications.DialogHost.CloseCallback(AddressOf DialogHost_Closed))
            ResetView()
            Maintenance.SetupHelpers.NoticeHost.AddResultCallback(New Notifications.DialogHost.ResultCallback(AddressOf DialogHost_Result))
            RefreshView()
            If Not StartViewOpened Then
                Dim startView As New App.StartPage.MainForm
                StartTabPage = TabControl1.TabPages.Add(startView)
                StartViewOpened = True
            End If
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            ' IsBusy keeps the worker from being started a second time while it runs, which would
            ' throw.
            If Not BackgroundWorker1.IsBusy Then
                BackgroundWorker1.RunWorkerAsync()
            End If
            ' Val gives 0 for text with no leading digits, so Timer3 is armed only when the stored
            ' flag reads 1.
            If Val(Maintenance.SetupHelpers.ReadLockFlag()) = 1 Then
                Timer3.Enabled = True
            End If
        End Sub

        ''' <summary>
        ''' Shapes each tab's outline: its left edge slants from the bottom corner up to the top.
        ''' </summary>
        Private Sub TabControl1_GetTabRegion(ByVal sender As Object, ByVal e As MdiTabControl.TabControl.GetTabRegionEventArgs)
            ' Only the second corner moves; with a TabHeight of 24 it lands at (22, 0) on the top
            ' edge.
            e.Points(1) = New Point(e.TabHeight - 2, 0)
        End Sub

        ''' <summary>
        ''' Registered in Load, so every close the dialog host reports resets the view.
        ''' </summary>
        Private Sub DialogHost_Closed(ByVal code As Integer)
            ResetView()
        End Sub

        Private Sub ResetView()
        End Sub

        Private Sub RefreshView()
        End Sub

        Private Sub DialogHost_Result(ByVal message As String)
            RefreshView()
        End Sub

        Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer3.Tick
            ' Disabled first so the tick fires only once; the timer would otherwise keep ticking
            ' behind the modal login form and open more of them.
            Timer3.Enabled = False
            Me.Focus()
            Dim login As New App.Login2.LoginForm
            login.ShowDialog()
        End Sub

        Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            Try
                ' Runs on the worker thread; telemetry is loaded only when the stores validate,
                ' and an exception from either call counts as invalid.
                StoresValid = Maintenance.SetupHelpers.AccessStore.ValidateStores()
                If StoresValid Then Maintenance.SetupHelpers.LoadTelemetry()
            Catch ex As Exception
                StoresValid = False
            End Try
        End Sub

        Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
            ' Runs on the UI thread after DoWork; an invalid result shows the message and ends the
            ' program once the dialog is dismissed.
            If Not StoresValid Then
                Dim dialog As New MessageDialogs.MessageDialog(CStr(ResourceTable.ResourceStrings.jsj(10840)), CStr(ResourceTable.ResourceStrings.jsj(3438)))
                dialog.ShowDialog()
                End
            End If
        End Sub

        Private Sub PngButtonLable1_Selected(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable1.Selected
            ' Same open-or-focus logic as OpenFormsPage: the form is created once, its tab page is
            ' kept, and later presses pass that page to SetToTabPackShow.
            If Not FormsViewOpened Then
                FormsView = New App.Forms.MainForm
                FormsTabPage = TabControl1.TabPages.Add(CType(FormsView, Form))
                FormsViewOpened = True
            Else
                TabControl1.TabPages.SetToTabPackShow(CType(FormsTabPage, MdiTabControl.TabPage))
            End If
        End Sub

        Private Sub PngButtonLable8_Selected(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable8.Selected
            ' Closes only when the confirm form returns OK; Close then raises FormClosing, which
            ' ends the program.
            Dim confirm As New ConfirmDialogs.ConfirmForm(CStr(ResourceTable.ResourceStrings.jsj(10864)), CStr(ResourceTable.ResourceStrings.jsj(10880)))
            If confirm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.Close()
            End If
        End Sub

        Private Sub PngButtonLable7_Selected(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable7.Selected
            Dim value As String = ""
            ' An empty result shows the AppUi form. Any other value stores the lock flag and
            ' then shows the login form.
            value = Maintenance.SetupHelpers.Decrypt(Maintenance.SetupHelpers.ReadPassword(), ResourceTable.ResourceStrings.jsj(5744))
            If value <> "" Then
                Maintenance.SetupHelpers.WriteLockFlag(ResourceTable.ResourceStrings.jsj(10892))
                Dim login As New App.Login2.LoginForm
                login.ShowDialog()
            Else
                Dim uiForm As New AppUi.MainForm
                uiForm.ShowDialog()
            End If
        End Sub

        Private Sub PngButtonLable9_Selected(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable9.Selected
            Dim mainView As New App.MainForm
            mainView.ShowDialog()
        End Sub

        ''' <summary>
        ''' Only sets the language mode; nothing here repaints text that is already shown.
        ''' </summary>
        Private Sub 简体中文ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 简体中文ToolStripMenuItem.Click
            Maintenance.SetupHelpers.LanguageTable.Mode = 1
        End Sub

        Private Sub 英文ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 英文ToolStripMenuItem.Click
            Maintenance.SetupHelpers.LanguageTable.Mode = 2
        End Sub

        Private Sub Panel_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyPanel1.MouseMove, MyPanel5.MouseMove, MyPanel4.MouseMove
            ' Dragging is skipped while maximized, so the window stays at its maximized bounds.
            If e.Button = MouseButtons.Left And Not (Me.WindowState = FormWindowState.Maximized) Then
                MoveWindow()
            End If
        End Sub

        ''' <summary>
        ''' Same drag rule as the panels, applied to the title label.
        ''' </summary>
        Private Sub Label1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Label1.MouseMove
            If e.Button = MouseButtons.Left And Not (Me.WindowState = FormWindowState.Maximized) Then
                MoveWindow()
            End If
        End Sub

        Private Sub PngButton3_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PngButton3.MouseClick
            ' Same confirmation as PngButtonLable8; OK closes the window and so ends the program.
            Dim confirm As New ConfirmDialogs.ConfirmForm(CStr(ResourceTable.ResourceStrings.jsj(10864)), CStr(ResourceTable.ResourceStrings.jsj(10880)))
            If confirm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.Close()
            End If
        End Sub

        Private Sub PngButton2_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PngButton2.MouseClick
            ' Toggles between maximized and normal, so the same button also restores the window.
            If Me.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Normal
            Else
                Me.WindowState = FormWindowState.Maximized
            End If
        End Sub

        Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PngButton1.MouseClick
            Me.WindowState = FormWindowState.Minimized
        End Sub

        ''' <summary>
        ''' Public so other forms can open the Forms view; it shares FormsViewOpened with
        ''' OpenFormsPage and the PngButtonLable1 handler, so none of them builds a second form
        ''' while the flag is True.
        ''' </summary>
        Public Sub ShowFormsPage()
            If Not FormsViewOpened Then
                FormsView = New App.Forms.MainForm
                FormsTabPage = TabControl1.TabPages.Add(CType(FormsView, Form))
                FormsViewOpened = True
            Else
                TabControl1.TabPages.SetToTabPackShow(CType(FormsTabPage, MdiTabControl.TabPage))
            End If
        End Sub

        Private Sub PngButtonLable2_Selected(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable2.Selected
            ' Forms2 view, using its own flag and fields in the same open-or-focus pattern.
            If Not Forms2ViewOpened Then
                Forms2View = New App.Forms2.MainForm
                Forms2TabPage = TabControl1.TabPages.Add(CType(Forms2View, Form))
                Forms2ViewOpened = True
            Else
                TabControl1.TabPages.SetToTabPackShow(CType(Forms2TabPage, MdiTabControl.TabPage))
            End If
        End Sub

        Private Sub PngButtonLable3_Selected(ByVal sender As Object, ByVal e As EventArgs) Handles PngButtonLable3.Selected
            ' Product view uses DataEntry.ProductForm; it shares ProductViewOpened with
            ' OpenProductPage.
            If Not ProductViewOpened Then
                ProductView = New DataEntry.ProductForm
                ProductTabPage = TabControl1.TabPages.Add(CType(ProductView, Form))
                ProductViewOpened = True
            Else
                TabControl1.TabPages.SetToTabPackShow(CType(ProductTabPage, MdiTabControl.TabPage))
            End If
        End Sub

        Public Sub OpenFormsPage()
            ' TabPages.Add returns the new page, which is kept as Object and cast back to
            ' MdiTabControl.TabPage when the view is shown again.
            If Not FormsViewOpened Then
                FormsView = New App.Forms.MainForm
                FormsTabPage = TabControl1.TabPages.Add(CType(FormsView, Form))
                FormsViewOpened = True
            Else
                TabControl1.TabPages.SetToTabPackShow(CType(FormsTabPage, MdiTabControl.TabPage))
            End If
        End Sub

        Public Sub OpenForms2Page()
            ' Public counterpart of the PngButtonLable2 handler, sharing Forms2ViewOpened with it.
            If Not Forms2ViewOpened Then
                Forms2View = New App.Forms2.MainForm
                Forms2TabPage = TabControl1.TabPages.Add(CType(Forms2View, Form))
                Forms2ViewOpened = True
            Else
                TabControl1.TabPages.SetToTabPackShow(CType(Forms2TabPage, MdiTabControl.TabPage))
            End If
        End Sub

        Public Sub OpenProductPage()
            ' Public counterpart of the PngButtonLable3 handler, sharing ProductViewOpened with
            ' it.
            If Not ProductViewOpened Then
                ProductView = New DataEntry.ProductForm
                ProductTabPage = TabControl1.TabPages.Add(CType(ProductView, Form))
                ProductViewOpened = True
            Else
                TabControl1.TabPages.SetToTabPackShow(CType(ProductTabPage, MdiTabControl.TabPage))
            End If
        End Sub

        Public Sub OpenDataMonitorPage()
            ' The data monitor view opens only through this method in the shell, with its own flag
            ' and fields.
            If Not DataMonitorViewOpened Then
                DataMonitorView = New App.DataMonitor.MainForm
                DataMonitorTabPage = TabControl1.TabPages.Add(CType(DataMonitorView, Form))
                DataMonitorViewOpened = True
            Else
                TabControl1.TabPages.SetToTabPackShow(CType(DataMonitorTabPage, MdiTabControl.TabPage))
            End If
        End Sub

        Public Sub OpenFavoritesPage()
            ' The favorites view opens only through this method in the shell; once its flag is
            ' True, a call brings its tab forward.
            If Not FavoritesViewOpened Then
                FavoritesView = New App.Favorites.MainForm
                FavoritesTabPage = TabControl1.TabPages.Add(CType(FavoritesView, Form))
                FavoritesViewOpened = True
            Else
                TabControl1.TabPages.SetToTabPackShow(CType(FavoritesTabPage, MdiTabControl.TabPage))
            End If
        End Sub

    End Class
End Namespace
