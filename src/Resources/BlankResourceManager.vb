Imports System.Globalization
Imports System.Resources

Namespace Resources
    ''' <summary>
    ''' The image resources' manager: a name that the assembly's resources lack gives a blank
    ''' placeholder bitmap instead of Nothing, so missing art shows as blank.
    ''' </summary>
    Friend Class BlankResourceManager
        Inherits ResourceManager

        Public Sub New(ByVal baseName As String, ByVal assembly As System.Reflection.Assembly)
            MyBase.New(baseName, assembly)
        End Sub

        Public Overrides Function GetObject(ByVal name As String, ByVal culture As CultureInfo) As Object
            Dim found As Object = Nothing
            Try
                found = MyBase.GetObject(name, culture)
            Catch ex As MissingManifestResourceException
            End Try
            If found Is Nothing Then found = New System.Drawing.Bitmap(1, 1)
            Return found
        End Function
    End Class
End Namespace
