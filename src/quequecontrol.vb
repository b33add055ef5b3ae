''' <summary>
''' Lets the user act on the focused entry of ListQueue: open its text, remove it, or swap it with
''' the entry above or below. The two move handlers copy each item's text into an array, clear the
''' list, swap two slots and re-add every entry, so only the item text survives a move.
''' </summary>
Public Class quequecontrol

    Private Sub CmdViewURL_Click(sender As Object, e As EventArgs) Handles CmdViewURL.Click
        If ListQueue.FocusedItem IsNot Nothing AndAlso ListQueue.FocusedItem.Index >= 0 Then
            Dim fila As Integer = ListQueue.FocusedItem.Index
            ' Process.Start hands the text to the shell, so a URL entry opens in its default
            ' handler.
            Process.Start(ListQueue.Items(fila).Text)
        End If
    End Sub

    Private Sub CmdCancelQ_Click(sender As Object, e As EventArgs) Handles CmdCancelQ.Click
        If ListQueue.FocusedItem IsNot Nothing AndAlso ListQueue.FocusedItem.Index >= 0 Then
            Dim fila As Integer = ListQueue.FocusedItem.Index
            ListQueue.Items.RemoveAt(fila)
        End If
    End Sub

    Private Sub CmdUpList_Click(sender As Object, e As EventArgs) Handles CmdUpList.Click
        Dim X As Integer
        Dim aux1 As String
        ' Room for every entry of the queue.
        Dim DatTemp(ListQueue.Items.Count - 1) As String
        ' The array is already sized by now; an empty list gives a zero-length array.
        If ListQueue.FocusedItem Is Nothing Then Exit Sub
        Dim ItemActual As Integer = ListQueue.FocusedItem.Index

        ' Index 0 has nothing above it, so nothing changes.
        If ItemActual > 0 Then
            For X = 0 To ListQueue.Items.Count - 1
                DatTemp(X) = ListQueue.Items.Item(X).Text
            Next
            ListQueue.Items.Clear()

            'rotate var
            aux1 = DatTemp(ItemActual)
            DatTemp(ItemActual) = DatTemp(ItemActual - 1)
            DatTemp(ItemActual - 1) = aux1

            ' After the copy loop X equals the item count (3 items leave X at 3), so this re-adds
            ' indices 0 to 2.
            For ItemActual = 0 To X - 1
                ListQueue.Items.Add(DatTemp(ItemActual))
            Next

        End If
    End Sub

    Private Sub CmdDownList_Click(sender As Object, e As EventArgs) Handles CmdDownList.Click
        Dim X As Integer
        Dim aux1 As String
        Dim DatTemp(ListQueue.Items.Count - 1) As String
        If ListQueue.FocusedItem Is Nothing Then Exit Sub
        Dim ItemActual As Integer = ListQueue.FocusedItem.Index

        ' With 4 items only indices 0 to 2 can move down; the last has no neighbour below.
        If ItemActual <= ListQueue.Items.Count - 2 Then
            For X = 0 To ListQueue.Items.Count - 1
                DatTemp(X) = ListQueue.Items.Item(X).Text
            Next
            ListQueue.Items.Clear()

            'rotate var
            aux1 = DatTemp(ItemActual)
            DatTemp(ItemActual) = DatTemp(ItemActual + 1)
            DatTemp(ItemActual + 1) = aux1

            For ItemActual = 0 To X - 1
                ListQueue.Items.Add(DatTemp(ItemActual))
            Next

        End If
    End Sub
End Class
