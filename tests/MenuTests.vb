''' <summary>
''' Opens every leaf menu item of the logged-in main form except ÇıkışToolStripMenuItem, and gathers
''' every failure into one assertion, so a single run reports all broken screens. Leaves walks the
''' menu tree depth first. Each click runs inside Modal, and any texts Modal returns count as
''' failures. Warning then searches each open form for a non-empty lbluyari. Forms other than the
''' main form and frmtblgiris are disposed after each item, so the open-form count starts from the
''' same base for the next item.
''' </summary>
Public Class MenuTests
    Inherits FormTest

    Private Shared Iterator Function Leaves(items As ToolStripItemCollection) As IEnumerable(Of ToolStripMenuItem)
        For Each item In items.OfType(Of ToolStripMenuItem)()
            ' A parent item is not yielded itself, only its leaves. OfType drops strip items that
            ' are not menu items.
            If item.DropDownItems.Count = 0 Then Yield item
            For Each leaf In Leaves(item.DropDownItems)
                Yield leaf
            Next
        Next
    End Function

    Private Shared Function Warning(c As Control) As String
        ' The control itself is checked before its children, and the first non-empty lbluyari
        ' found wins. Nothing means no warning anywhere under c.
        If c.Name = "lbluyari" AndAlso c.Text <> "" Then Return c.Text
        For Each child As Control In c.Controls
            Dim text = Warning(child)
            If text IsNot Nothing Then Return text
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub EveryMenuItemOpensItsScreenWithoutAnError()
        Dim main = Login()
        Dim failures As New List(Of String)
        ' The leaves are collected into a list first, so the lazy iterator is not walked while
        ' clicks are opening forms.
        For Each item In Leaves(main.MenuStrip1.Items).Where(Function(i) i IsNot main.ÇıkışToolStripMenuItem).ToList()
            Dim before = Application.OpenForms.Count
            Try
                Dim texts = Modal(Sub() item.PerformClick())
                If texts.Count > 0 Then failures.Add(item.Text & ": " & String.Join(", ", texts))
                ' If the open-form count is unchanged, the click opened no new form, and that is
                ' reported as a failure.
                If Application.OpenForms.Count = before Then failures.Add(item.Text & ": no screen opened")
                ' The forms are copied to a list before the loop, because disposing a form inside
                ' the loop changes Application.OpenForms.
                For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                    Dim text = Warning(f)
                    If text IsNot Nothing Then failures.Add(item.Text & " / " & f.Name & ": " & text)
                    If f IsNot main AndAlso f IsNot Forms.frmtblgiris Then f.Dispose()
                Next
            Catch ex As Exception
                failures.Add(item.Text & ": " & ex.ToString())
            End Try
        Next
        Assert.True(failures.Count = 0, String.Join(vbLf, failures))
    End Sub
End Class
