' Pairs an arbitrary value with an image, so list code can show the value's text through ToString
' and draw the image beside it. The constructors without an image argument store a 1x1 bitmap as a
' placeholder.
Namespace Thumbnails
<Serializable()> _
Friend Class ImageEntry

    ''' <summary>
    ''' Both fields are declared without a type, so they hold Object, and the Image getter casts
    ''' back.
    ''' </summary>
    Private _value
    Private _image
    Public Property Value()
        Get
            Return _value
        End Get
        Set(ByVal value)
            _value = value
        End Set
    End Property
    Public Property Image() As System.Drawing.Image
        Get
            Return CType(_image, System.Drawing.Image)
        End Get
        Set(ByVal value As System.Drawing.Image)
            _image = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return Me._value.ToString()
    End Function

    Public Sub New()
        Me._value = String.Empty
        Me._image = New Bitmap(1, 1)
    End Sub

    Public Sub New( _
        ByVal value)

        Me._value = value
        Me._image = New Bitmap(1, 1)
    End Sub

    Public Sub New( _
        ByVal value As Object, ByVal image As System.Drawing.Image)

        Me._value = value
        Me._image = image
    End Sub


End Class
End Namespace
