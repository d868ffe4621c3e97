' Stand-in for the outside PriviZo library: 007's PasswordInForm and PasswordOutForm call its
' initialiser PriviZo.Startup() once per form type. The library can't be had and the callers don't
' tell what it set up, so Startup does nothing and lets the forms run.
Namespace PriviZo
    Public Module Library
        Public Sub Startup()
        End Sub
    End Module
End Namespace
