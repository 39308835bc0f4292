' Holds a ProgressList's items in a 1-based VB Collection while offering 0-based indexes. It keeps
' each item's Index equal to its position. Adding and removing ask the owning list to Refresh.
' During Clear the m_Cleaning flag holds back per-item refreshes until a single one at the end.
' Enumeration yields the items in insertion order.
Namespace PregressList
    Public Class ProgressListItemCollection
        Implements IEnumerable
        Implements ICollection

        Private m_Items As Collection
        Private m_Index As Integer = -1
        Private m_ProgressList As ProgressList
        Private m_Cleaning As Boolean = False

        ''' <summary>
        ''' Adds 1 to turn the 0-based index into the Collection's 1-based key, so index 0 returns
        ''' the first item.
        ''' </summary>
        Default Public ReadOnly Property Items(ByVal index As Integer) As ProgressListItem
            Get
                Return CType(m_Items(index + 1), ProgressListItem)
            End Get
        End Property

        Friend Property Index As Integer
            Get
                Return m_Index
            End Get
            Set(value As Integer)
                m_Index = value
            End Set
        End Property

        Public ReadOnly Property Count As Integer Implements System.Collections.ICollection.Count
            Get
                Return m_Items.Count
            End Get
        End Property

        Public Sub AddItem(ByVal item As ProgressListItem, Optional refresh As Boolean = True)
            ' Set from Count before adding, so it equals the new 0-based position; with 3 items
            ' the new one gets 3.
            item.Index = m_Items.Count
            m_Items.Add(item)
            ' Passing False lets a caller add many items and refresh once.
            If refresh = True Then
                m_ProgressList.Refresh()
            End If
        End Sub

        ''' <summary>
        ''' Only creates the item; it appears in the list after AddItem.
        ''' </summary>
        Public Function GetNewItem(Optional status As ProgressListItem.ItemStatus = ProgressListItem.ItemStatus.None) As ProgressListItem
            Return New ProgressListItem(status, m_ProgressList)
        End Function

        Public Sub Remove(ByVal item As ProgressListItem)
            RemoveAt(item.Index)
        End Sub

        ''' <summary>
        ''' After removal every item is renumbered from 0, so later items shift down by one; a
        ''' negative index removes nothing but still renumbers.
        ''' </summary>
        Public Sub RemoveAt(ByVal index As Integer)
            If index >= 0 Then
                m_Items.Remove(index + 1)
            End If
            Dim i As Integer = 0

            For Each item As ProgressListItem In m_Items
                item.Index = i
                i = i + 1
            Next

            ' Clear sets this flag to hold back the refresh until it has finished.
            If m_Cleaning = False Then
                m_ProgressList.Refresh()
            End If
        End Sub
        Public Sub Clear()
            m_Cleaning = True
            For Each item As ProgressListItem In m_Items
                Me.Remove(item)
            Next
            m_Cleaning = False
            m_ProgressList.Refresh()
        End Sub

        Friend Sub New(ProgressList As ProgressList)
            m_ProgressList = ProgressList
            m_Items = New Collection
        End Sub
        Private Sub CopyTo(array As System.Array, index As Integer) Implements System.Collections.ICollection.CopyTo

        End Sub

        #Region "IEnumerator"

        Private Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return m_Items.GetEnumerator()
        End Function

        Private ReadOnly Property IsSynchronized As Boolean Implements System.Collections.ICollection.IsSynchronized
            Get

            End Get
        End Property

        Private ReadOnly Property SyncRoot As Object Implements System.Collections.ICollection.SyncRoot
            Get
                Return Nothing
            End Get
        End Property
        #End Region
    End Class
End Namespace
