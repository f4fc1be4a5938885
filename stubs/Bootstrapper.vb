' Stand-in for the string-hiding runtime's start-up hook (Bootstrap.Bootstrapper).
' The real runtime prepares its string table here; this stand-in has nothing to prepare.
Namespace Bootstrap
    Friend NotInheritable Class Bootstrapper

        Public Shared Sub jus()
        End Sub

        Public Shared Sub Start()
        End Sub

        Public Shared Sub Init()
        End Sub

    End Class
End Namespace
