' Holds one moon date as text; the constructor stores it unchanged, and nothing here parses or
' validates it.
Namespace astro
Public Class newAndFullMoonList
    Private _moonDate As String

    Property MoonDate As String
        Get
            Return _moonDate
        End Get
        Set(value As String)
            _moonDate = value
        End Set
    End Property

    Sub New(ByVal pMoonDate As String)
        MoonDate = pMoonDate
    End Sub
End Class
End Namespace
