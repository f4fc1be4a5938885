Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.IO.Path
Imports System
Imports System.Security.Cryptography
Namespace DataEntry
Partial Friend Class ProductForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents SyncWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents RefreshWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer

    Private Sub HandleFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The shell's ProductViewOpened flag is cleared whenever this form starts closing.
        Global.MainWindow.AppShell.ProductViewOpened = False
    End Sub

    Private Sub HandleFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim baseDate As Date
        ' Both connections are set from the same MySqlSettings.
        ConfigureStore(_connection, Maintenance.SetupHelpers.MySqlSettings)
        ConfigureStore(_dbConnection, Maintenance.SetupHelpers.MySqlSettings)
        ResetGridState(Me)
        ' _headerHeight and _rowHeight keep the grid's header and template row heights as they
        ' stand after ResetGridState.
        _headerHeight = GetColumnHeaderHeight(GetProductGrid(Me))
        _rowHeight = GetRowHeight(GetGridRowTemplate(GetProductGrid(Me)))
        RefreshRowLayout(Me)
        baseDate = ParseDate(FormatValue(GetPickerDate(GetDateTimePicker1(Me)), GetResourceString(20684)))
        ' The range starts three days before baseDate and ends on it: a base of day 10 puts
        ' DateTimePicker1 on day 7 and DateTimePicker2 on day 10.
        SetPickerDate(GetDateTimePicker1(Me), ParseDate(JoinText(FormatDate(baseDate.AddDays(-3)), GetResourceString(20708))))
        SetPickerDate(GetDateTimePicker2(Me), ParseDate(JoinText(FormatDate(baseDate), GetResourceString(20730))))
    End Sub
End Class
End Namespace
