Imports System.IO

''' <summary>The settings file, the password codec and the stores that the whole program shares.</summary>
Public Class CoreTests

    <Fact>
    Public Sub SettingsFileRoundTripsAndGivesDefaultsForWhatIsMissing()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ini")
        Try
            Assert.Equal("d", f.RecordReader.Read(file, "S", "K", "d"))
            f.RecordReader.Write(file, "S", "K", "one")
            f.RecordReader.Write(file, "T", "K", "two")
            f.RecordReader.Write(file, "S", "K", "three")
            Assert.Equal("three", f.RecordReader.Read(file, "S", "K", "d"))
            Assert.Equal("two", f.RecordReader.Read(file, "T", "K", "d"))
            Assert.Equal("d", f.RecordReader.Read(file, "U", "K", "d"))
            Assert.Equal("d", f.RecordReader.Read(file, "S", "L", "d"))
        Finally
            System.IO.File.Delete(file)
        End Try
    End Sub

End Class
