Namespace astro
''' <summary>
''' Holds four independent values and derives nothing from them, so changing a property later leaves
''' nothing stale. Nothing links filename to ID or checks that the file exists.
''' </summary>
Public Class fileManagerList
    Private _filename As String
    Private _fullDescription As String
    Private _ID As Integer
    ''' <summary>
    ''' The fields are declared in a different order from the constructor parameters (ID, full,
    ''' short, filename). When calling or extending the constructor, follow its signature, not this
    ''' list.
    ''' </summary>
    Private _shortDescription As String
    Property filename As String
        Get
            Return _filename
        End Get
        Set(ByVal value As String)
            _filename = value
        End Set
    End Property
    Property ID As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property
    Property shortDescription() As String
        Get
            Return _shortDescription
        End Get
        Set(ByVal value As String)
            _shortDescription = value
        End Set
    End Property
    Property fullDescription() As String
        Get
            Return _fullDescription
        End Get
        Set(ByVal value As String)
            _fullDescription = value
        End Set
    End Property
    ''' <summary>
    ''' Arguments come as ID, full description, short description, filename. The two descriptions
    ''' are both String, so swapping them at a call site still compiles.
    ''' </summary>
    Sub New(ByVal pID As Integer, ByVal pFullDescription As String,
            ByVal pShortDescription As String, ByVal pfilename As String)
        ' Each value is assigned through its setter unchanged, so a Nothing description or
        ' filename stays Nothing.
        ID = pID
        fullDescription = pFullDescription
        shortDescription = pShortDescription
        filename = pfilename
    End Sub
End Class
End Namespace
