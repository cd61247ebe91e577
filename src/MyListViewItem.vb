''' <summary>
''' A ListViewItem that also carries an arbitrary object in ValueItem, which the item itself never
''' reads or displays.
''' </summary>
Public Class MyListViewItem : Inherits ListViewItem

    Private _ValueItem As Object
    Public Sub New()

    End Sub
    Public Property ValueItem() As Object
        Get
            Return _ValueItem
        End Get
        Set(ByVal value As Object)
            _ValueItem = value
        End Set
    End Property

End Class
