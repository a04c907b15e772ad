''' <summary>
''' One column header, pairing a numeric field code with a display name. The one-argument
''' constructor leaves FieldName as an empty string.
''' </summary>
Public Class CCITS_DataFieldHeader
    Private _intFieldID As Integer = 0
    Private _strFieldName As String = ""

    Public Property FieldName() As String
        Get
            Return _strFieldName
        End Get
        Set(ByVal Value As String)
            _strFieldName = Value
        End Set
    End Property

    Public Property FieldID() As Integer
        Get
            Return _intFieldID
        End Get
        Set(ByVal Value As Integer)
            _intFieldID = Value
        End Set
    End Property

    Public Sub New(ByVal pintID As Integer)
        FieldID = pintID
    End Sub
    Public Sub New(ByVal pintID As Integer, ByVal pstrName As String)
        FieldID = pintID
        FieldName = pstrName
    End Sub
End Class
''' <summary>
''' Typed list of headers over CollectionBase. Nothing is rejected with ArgumentNullException.
''' Remove matches by reference because Equals is not overridden.
''' </summary>
Public NotInheritable Class CCITSDataFieldHeaderCollection
    Inherits CollectionBase

    Default Public Property Item(ByVal Index As Integer) As CCITS_DataFieldHeader
        Get
            Return CType(List(Index), CCITS_DataFieldHeader)
        End Get
        Set(ByVal Value As CCITS_DataFieldHeader)
            List(Index) = Value
        End Set
    End Property

    Public Function Add(ByVal Item As CCITS_DataFieldHeader) As Integer
        Return List.Add(Item)
    End Function

    Public Sub Insert(ByVal Index As Integer, ByVal Item As CCITS_DataFieldHeader)
        List.Insert(Index, Item)
    End Sub

    Public Sub Remove(ByVal Item As CCITS_DataFieldHeader)
        List.Remove(Item)
    End Sub

End Class
