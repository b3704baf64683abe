' Stand-in for the maker's phrase library (administration2): Schedule creates an ObdatorPhrase at load and uses no member of it.
Namespace Global.administration2
    Public Class ObdatorPhrase
    End Class
End Namespace
