' Holds a country's Integer code and name, both set through the constructor and changeable later
' through the setters.
Namespace astro
Public Class countriesList
    Private _code As Integer
    Private _name As String
    Property code As Integer
        Get
            Return _code
        End Get
        Set(value As Integer)
            _code = value
        End Set
    End Property
    Property name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property

    ''' <summary>
    ''' No lookup or check ties the code to the name.
    ''' </summary>
    Sub New(ByVal pcountryCode As Integer, ByVal pname As String)
        code = pcountryCode
        name = pname
    End Sub
End Class
End Namespace
