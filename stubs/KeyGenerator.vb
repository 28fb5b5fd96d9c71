' STAND-IN for the maker's registration-key generator, which is not to be had.
' It guards a licence, so this stand-in always refuses: Generate returns a value that no key
' entered in frmUsrRegist (four parts joined by "-") can equal, and no stored key can equal it
' either. It makes no key and offers no way past the check.
Module KeyGenerator

    Public Function Generate(ByVal sUserID As String) As String
        Return vbNullChar
    End Function

End Module
