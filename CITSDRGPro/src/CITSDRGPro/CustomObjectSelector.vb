Option Explicit On
Option Strict On

Imports CITS_Proc

Namespace CITSDRGPro
''' <summary>
''' Two lists of field headers: the fields that can still be chosen and the fields chosen, shown
''' by FieldName. Moving fields only changes the lists on screen; Accept writes the chosen fields,
''' in their on-screen order, back into the SelectedObjects_ArrayList instance the caller handed
''' in, so the caller's settings object holds the new choice.
''' </summary>
Public Class CustomObjectSelector

    Private _mainGALRORENRef As CMainGALROREN
    Private _arlAvailableObjects As ArrayList
    Private _arlSelectedObjects As ArrayList

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub SetGALRORENRef(ByVal pmainGALROREN As CMainGALROREN)
        _mainGALRORENRef = pmainGALROREN
    End Sub

    <System.ComponentModel.Browsable(False)> _
    Public Property SelectionMode() As System.Windows.Forms.SelectionMode
        Get
            Return lstbxAvailableObjects.SelectionMode
        End Get
        Set(ByVal value As System.Windows.Forms.SelectionMode)
            lstbxAvailableObjects.SelectionMode = value
            lstbxSelectedObjects.SelectionMode = value
        End Set
    End Property

    ''' <summary>
    ''' Every field that can be chosen. Fields already in the selected list are not shown in the
    ''' available list.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property AvailableObjects_ArrayList() As ArrayList
        Get
            Return _arlAvailableObjects
        End Get
        Set(ByVal value As ArrayList)
            _arlAvailableObjects = value
            FillLists()
        End Set
    End Property

    ''' <summary>
    ''' The caller's list of chosen fields. It is read to fill the selected list and only written
    ''' by Accept. Nothing is allowed and shows an empty selection.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property SelectedObjects_ArrayList() As ArrayList
        Get
            Return _arlSelectedObjects
        End Get
        Set(ByVal value As ArrayList)
            _arlSelectedObjects = value
            FillLists()
        End Set
    End Property

    ''' <summary>
    ''' Replaces the content of the caller's selected list with the fields now in the selected
    ''' list box, keeping the same ArrayList instance.
    ''' </summary>
    Public Sub Accept()
        If _arlSelectedObjects Is Nothing Then Exit Sub
        _arlSelectedObjects.Clear()
        For Each objField As Object In lstbxSelectedObjects.Items
            _arlSelectedObjects.Add(objField)
        Next
    End Sub

    ''' <summary>
    ''' Entries that are Nothing (a stored field ID missing from the loaded layout) are left out.
    ''' Fields are matched by FieldID, since the two lists may hold different header instances.
    ''' </summary>
    Private Sub FillLists()
        lstbxAvailableObjects.Items.Clear()
        lstbxSelectedObjects.Items.Clear()
        If _arlSelectedObjects IsNot Nothing Then
            For Each objField As Object In _arlSelectedObjects
                If objField IsNot Nothing Then lstbxSelectedObjects.Items.Add(objField)
            Next
        End If
        If _arlAvailableObjects IsNot Nothing Then
            For Each objField As Object In _arlAvailableObjects
                If objField IsNot Nothing AndAlso Not IsSelected(CType(objField, CCITS_DataFieldHeader)) Then
                    lstbxAvailableObjects.Items.Add(objField)
                End If
            Next
        End If
    End Sub

    Private Function IsSelected(ByVal pField As CCITS_DataFieldHeader) As Boolean
        For Each objField As Object In lstbxSelectedObjects.Items
            If CType(objField, CCITS_DataFieldHeader).FieldID = pField.FieldID Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Moves the highlighted items of one list to the end of the other.
    ''' </summary>
    Private Shared Sub MoveSelectedItems(ByVal lstFrom As ListBox, ByVal lstTo As ListBox)
        Dim arrItems(lstFrom.SelectedItems.Count - 1) As Object
        lstFrom.SelectedItems.CopyTo(arrItems, 0)
        For Each objItem As Object In arrItems
            lstFrom.Items.Remove(objItem)
            lstTo.Items.Add(objItem)
        Next
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click, lstbxAvailableObjects.DoubleClick
        MoveSelectedItems(lstbxAvailableObjects, lstbxSelectedObjects)
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click, lstbxSelectedObjects.DoubleClick
        MoveSelectedItems(lstbxSelectedObjects, lstbxAvailableObjects)
    End Sub

End Class
End Namespace
