' Stand-in for SkinForm.CCWin.SkinMain, the base form of a skinning UI library that no
' registry serves. A plain Form with the members the program's forms set.
Namespace SkinForm.CCWin
    Public Class SkinMain
        Inherits System.Windows.Forms.Form

        ''' <summary>Lets the skinned form be moved by dragging anywhere on it.</summary>
        Public Property SkinMobile As Boolean = True

    End Class
End Namespace
