' A dialog that shows announcement text and can be moved by dragging its panel or label. On load
' it reads Info.xml from the startup folder and puts the first Information element's text into
' RichTextBox1 as RTF, or shows a fixed notice if anything fails. Either button closes it.
Imports System.Runtime.InteropServices
Namespace MainApp
Partial Friend Class MainForm
    Inherits SkinForm.CCWin.SkinMain

    <DllImport("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    <DllImport("user32.dll")> _
    Public Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal wMsg As Integer, _
    ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    Public Sub New()

        RegisterInstance(Me)
        xmlDoc = New Xml.XmlDocument

        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub

    Private Sub About_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown, Label6.MouseDown
        '先判断是否是左键拖动
        Dim LeftMouseBtnDown As Boolean = (e.Button = Windows.Forms.MouseButtons.Left) And (Me.WindowState <> FormWindowState.Maximized)

        'LeftMouseBtnDown = 鼠标左键
        If LeftMouseBtnDown Then
            DragApp()
        End If

    End Sub

    ''' <summary>
    ''' 拖动窗体
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DragApp()
        ReleaseCapture()
        ' 0xA1 is WM_NCLBUTTONDOWN and 2 is HTCAPTION, so Windows treats the press as a click on
        ' the title bar and runs its own window-move loop. ReleaseCapture is called first to free
        ' the mouse from the clicked control so that the message takes effect.
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    Dim xmlDoc As Xml.XmlDocument

    ''' <summary>
    ''' 加载关于窗体
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

        Try
            ' With no resolver, loading does not fetch external DTDs or entities named in the
            ' file.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(System.Windows.Forms.Application.StartupPath & "//Info.xml")
            Dim nodes As Xml.XmlNodeList
            ' The XPath matches Information elements at any depth, and only the first match is
            ' used.
            nodes = xmlDoc.SelectNodes("//Information")
            ' A missing file, no Information node (Item(0) is Nothing) or invalid RTF all throw
            ' into the fallback.
            ' Mono's RichTextBox takes text without the RTF header as plain text where .NET refuses it.
            If Not nodes.Item(0).InnerText.StartsWith("{\rtf", StringComparison.Ordinal) Then Throw New ArgumentException()
            RichTextBox1.Rtf = nodes.Item(0).InnerText

        Catch ex As Exception
            ' The fallback text replaces the box's whole content, so nothing partial from a failed
            ' load remains.
            Me.RichTextBox1.Text = "没有公告分享"
            Exit Sub
        End Try

    End Sub

    Private Sub PngButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub

    Private Sub Button1_MouseClick(sender As Object, e As MouseEventArgs) Handles Button1.MouseClick
        Me.Close()
    End Sub

    Friend Shared Sub RegisterInstance(ByVal o As Object)
    End Sub

End Class
End Namespace
