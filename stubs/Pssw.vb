' Stand-in for Pssw, the maker's password library. The program only declares a Psw variable and
' calls nothing of it, so the class is empty.
Namespace Pssw
    Public Class Psw
    End Class
End Namespace
