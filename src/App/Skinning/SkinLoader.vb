Namespace App.Skinning
    Partial Class SkinLoader '色调参数

        ''' <summary>
        ''' Holds the current theme name; LoadImage and ReadColor build their file paths from it
        ''' through SavedValue.
        ''' </summary>
        Private skinName As String '名称
        ''' <summary>
        ''' The three image fields are filled by LoadImages and served by PickImage; the six color
        ''' fields are filled by LoadColors and served by GetColor.
        ''' </summary>
        Private tupian2 As Image
        Private tupian1 As Image
        Private tupian3 As Image
        Private Color1 As Color
        Private Color2 As Color
        Private Color3 As Color
        Private Color4 As Color
        Private Color5 As Color
        Private Color6 As Color

        Sub New()
            Bootstrap.Bootstrapper.jus()
            RegisterInstance(Me)
            ' Reads the saved theme name from the record file at the install path, passing an
            ' empty string as the default when no entry exists.
            skinName = IniFiles.RecordReader.Read(Maintenance.SetupHelpers.InstallPath, ResourceTable.ResourceStrings.jsj(3804), ResourceTable.ResourceStrings.jsj(10224), "")
            If skinName = "" Then
                skinName = ResourceTable.ResourceStrings.jsj(10244)
            End If
            ' skinName must already hold the theme name here, since LoadImage and ReadColor build
            ' their paths from SavedValue.
            LoadImages(skinName)
            LoadColors(skinName)
        End Sub

        Property SavedValue() As String
            Get
                Return skinName
            End Get
            Set(ByVal value As String)
                ' Only a different name triggers the write, reload and notification, so assigning
                ' the current name again does nothing.
                If Me.SavedValue <> value Then
                    ' The field is assigned before the reloads because LoadImage and ReadColor
                    ' read the path through SavedValue.
                    skinName = value
                    IniFiles.RecordReader.Write(Maintenance.SetupHelpers.InstallPath, ResourceTable.ResourceStrings.jsj(3804), ResourceTable.ResourceStrings.jsj(10224), skinName)
                    LoadImages(skinName)
                    LoadColors(skinName)
                    Maintenance.SetupHelpers.NoticeHost.SendSkinName(skinName)
                End If
            End Set
        End Property

        Private Sub LoadImages(ByVal name As String)
            ' Each image is fetched by its key. The name parameter is not used in building the
            ' path.
            tupian2 = LoadImage(ResourceTable.ResourceStrings.jsj(10252))
            tupian1 = LoadImage(ResourceTable.ResourceStrings.jsj(296))
            tupian3 = LoadImage(ResourceTable.ResourceStrings.jsj(10278))
        End Sub

        Private Function LoadImage(ByVal name As String) As Image
            Dim lujing As String = Application.StartupPath & ResourceTable.ResourceStrings.jsj(10304) & Me.SavedValue & ResourceTable.ResourceStrings.jsj(3676) & name & ResourceTable.ResourceStrings.jsj(10320)
            ' Dir returns an empty string when no file matches, so a missing theme image falls
            ' through to the built-in resources below.
            If Dir(lujing, FileAttribute.Normal) <> "" Then
                Return Image.FromFile(lujing)
            Else
                ' Each known key maps to its own embedded image. Any other key gets the same image
                ' as the third key.
                Select Case name
                    Case ResourceTable.ResourceStrings.jsj(10278)
                        Return Global.Resources.ImageResources.GetIcon2426()
                    Case ResourceTable.ResourceStrings.jsj(10252)
                        Return Global.Resources.ImageResources.GetIcon2570()
                    Case ResourceTable.ResourceStrings.jsj(296)
                        Return Global.Resources.ImageResources.GetIcon2174()
                    Case Else
                        Return Global.Resources.ImageResources.GetIcon2426()
                End Select
            End If
        End Function

        Public Function PickImage(ByVal s As Long) As Image
            ' Indices 1 and 2 return their own images, and every other value returns the third
            ' image, so PickImage(0) gives tupian3.
            Select Case s
                Case 1
                    Return tupian1
                Case 2
                    Return tupian2
                Case 3
                    Return tupian3
                Case Else
                    Return tupian3
            End Select
        End Function

        Private Sub LoadColors(ByVal name As String)
            ' Each color is read once here and cached, so GetColor never touches the file.
            Color1 = ReadColor(1)
            Color2 = ReadColor(2)
            Color3 = ReadColor(3)
            Color4 = ReadColor(4)
            Color5 = ReadColor(5)
            Color6 = ReadColor(6)
        End Sub

        Private Function ReadColor(ByVal s As Long) As Color
            Dim wenjian As String = Application.StartupPath & ResourceTable.ResourceStrings.jsj(10304) & Me.SavedValue & ResourceTable.ResourceStrings.jsj(10332)
            Dim zhi As String
            Try
                zhi = ""
                ' The key is the section name followed by the index, so index 4 looks up that name
                ' with "4" appended.
                zhi = IniFiles.RecordReader.Read(wenjian, ResourceTable.ResourceStrings.jsj(10356), ResourceTable.ResourceStrings.jsj(10356) & CStr(s), "")
                If zhi <> "" Then
                    ' A value such as "10,20,30" splits into three parts and gives RGB(10,20,30),
                    ' while "10,20" has two parts and gets the fallback.
                    Dim fen() As String = zhi.Split(","c)
                    If fen.Length = 3 Then
                        ' Val turns non-numeric text into 0. A component outside 0–255, such as
                        ' "300,0,0", makes FromArgb throw, and the Catch below returns the
                        ' fallback.
                        Return Color.FromArgb(CInt(Val(fen(0))), CInt(Val(fen(1))), CInt(Val(fen(2))))
                    Else
                        Return Color.FromArgb(249, 252, 252)
                    End If
                Else
                    Return Color.FromArgb(249, 252, 252)
                End If
            Catch ex As Exception
                Return Color.FromArgb(249, 252, 252)
            End Try
        End Function

        Public Function GetColor(ByVal s As Long) As Color
            Select Case s
                Case 1
                    Return Color1
                Case 2
                    Return Color2
                Case 3
                    Return Color3
                Case 4
                    Return Color4
                Case 5
                    Return Color5
                Case 6
                    Return Color6
                Case Else
                    ' Indices outside 1–6 return the same fallback color that ReadColor uses,
                    ' without reading the file.
                    Return Color.FromArgb(249, 252, 252)
            End Select
        End Function

        Friend Shared Sub RegisterInstance(ByVal o As Object)
        End Sub

    End Class
End Namespace
