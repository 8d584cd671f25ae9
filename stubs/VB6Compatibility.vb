' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6), which is not to be
' had here: only the members this program calls. Item data rides on the list item itself, so it stays with
' its item when other items are inserted or removed around it.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Class MenuItemArray
    End Class

    Public Module Support

        ' A list item that carries its item data; the list shows its text.
        Private Class ItemWithData
            Public Text As String
            Public Data As Integer

            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

        Public Function GetItemString(ByVal list As System.Windows.Forms.ListBox, ByVal index As Integer) As String
            Return list.Items(index).ToString()
        End Function

        Public Function GetItemData(ByVal list As System.Windows.Forms.ListBox, ByVal index As Integer) As Integer
            Dim item As ItemWithData = TryCast(list.Items(index), ItemWithData)
            If item Is Nothing Then Return 0
            Return item.Data
        End Function

        Public Sub SetItemData(ByVal list As System.Windows.Forms.ListBox, ByVal index As Integer, ByVal data As Integer)
            Dim item As ItemWithData = TryCast(list.Items(index), ItemWithData)
            If item Is Nothing Then
                item = New ItemWithData With {.Text = list.Items(index).ToString()}
                list.Items(index) = item
            End If
            item.Data = data
        End Sub

    End Module

End Namespace
