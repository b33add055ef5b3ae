' A form whose clear button removes every item from ListDX.
Imports System
Imports System.Windows.Forms

Public Class controldcompleted
    Private Sub CmdClear_search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClear_search.Click
        ListDX.Items.Clear()
    End Sub
End Class
