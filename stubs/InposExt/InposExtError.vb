' Stand-in for the fiscal cash register library's result code (see Okc_Inpos.vb): the program
' treats 0 as success, which is all the stand-in answers.
Namespace Inpos

    Public Enum InposExtError
        Basarili = 0
    End Enum

End Namespace
