' Stand-in for TopSystem's data-bound TreeView, an outside control that no registry serves: builds its
' nodes from the first table of a DataSet and tells when a node is selected.
Namespace TopSystem.Windows
    Public Class TreeView
        Inherits System.Windows.Forms.TreeView

        Public Event TreeViewSelectionChanged(sender As Object, e As TreeViewEventArgs)

        Public Property DataSource As DataSet
        Public Property KeyName As String
        Public Property ValueName As String
        Public Property RelationName As String
        Public Property FullPath As String

        ' A row whose RelationName holds no key of the table is a root; a child may come first.
        Public Sub DataBind()
            Nodes.Clear()
            Dim rows = DataSource.Tables(0).Rows
            Dim byKey As New Dictionary(Of String, TreeNode)
            For Each row As DataRow In rows
                byKey(row(KeyName).ToString()) = New TreeNode(row(ValueName).ToString()) With {.Name = row(KeyName).ToString()}
            Next
            For Each row As DataRow In rows
                Dim parent As TreeNode = Nothing
                Dim node = byKey(row(KeyName).ToString())
                If byKey.TryGetValue(row(RelationName).ToString(), parent) Then parent.Nodes.Add(node) Else Nodes.Add(node)
            Next
        End Sub

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            RaiseEvent TreeViewSelectionChanged(Me, e)
        End Sub
    End Class
End Namespace
