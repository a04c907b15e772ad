''' <summary>
''' Holds one board's result as three strings plus a list of CTest objects, and each CTest carries
''' its own untyped ArrayList of results. Both lists are created along with their owners and exposed
''' read-only, so callers fill them in place instead of replacing them.
''' </summary>
Public Class CCITS_ResultsRow

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' These three fields have no initializer, so they stay Nothing until set.
    ''' </summary>
    Private _strBoardSerial As String
    Private _strIndexNumber As String
    Private _strResult As String
    Private _TestColl As New CTestCollection

    Public Property BoardSerial() As String
        Get
            Return _strBoardSerial
        End Get
        Set(ByVal Value As String)
            _strBoardSerial = Value
        End Set
    End Property
    Public Property IndexNumber() As String
        Get
            Return _strIndexNumber
        End Get
        Set(ByVal Value As String)
            _strIndexNumber = Value
        End Set
    End Property
    Public Property Result() As String
        Get
            Return _strResult
        End Get
        Set(ByVal Value As String)
            _strResult = Value
        End Set
    End Property
    Public ReadOnly Property TestColl() As CTestCollection
        Get
            Return _TestColl
        End Get
    End Property

End Class

Public Class CTest

    ''' <summary>
    ''' Untyped: any object can be added, so readers must cast each element.
    ''' </summary>
    Private _ResultsArrayList As New ArrayList
    Public ReadOnly Property ResultsArrayList() As ArrayList
        Get
            Return _ResultsArrayList
        End Get
    End Property

End Class

''' <summary>
''' Typed list of CTest objects over CollectionBase, built the same way as the row collection above.
''' </summary>
Public NotInheritable Class CTestCollection
    Inherits CollectionBase

    Default Public Property Item(ByVal Index As Integer) As CTest
        Get
            Return CType(List(Index), CTest)
        End Get
        Set(ByVal Value As CTest)
            List(Index) = Value
        End Set
    End Property
    Public Function Add(ByVal Item As CTest) As Integer
        Return List.Add(Item)
    End Function
    Public Sub Insert(ByVal Index As Integer, ByVal Item As CTest)
        List.Insert(Index, Item)
    End Sub
    Public Sub Remove(ByVal Item As CTest)
        List.Remove(Item)
    End Sub
End Class
