''' <summary>
''' Drives the Find and preview dialogs of the User Profile screen through the fixture's dialog
''' queue. Each test queues an action with OnDialogs and then clicks the button that opens the
''' dialog. The action runs inside the modal loop once the watcher sees the form. Checks placed
''' after the click see the action's effects, because PerformClick returns only after the dialog has
''' closed.
''' </summary>
Public Class DialogTests
    Inherits ScreenFixture

    ''' <summary>
    ''' The Find dialog holds only its grid, so the first DataGridView is that grid.
    ''' </summary>
    Private Shared Function Grid(ByVal dlg As Form) As DataGridView
        Return dlg.Controls.OfType(Of DataGridView).First()
    End Function

    <Fact>
    Public Sub FindLoadsThePickedUser()
        Open()
        Dim listed As String = ""
        OnDialogs(Sub(dlg As Form)
                      listed = String.Join(";", Grid(dlg).Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("userid").Value & "," & r.Cells("username").Value))
                      ' OnCellDoubleClick is protected, so it is reached by reflection; it raises
                      ' the event that Pick is hooked to. The current cell is set first, so
                      ' CurrentRow is the first row.
                      Dim onCellDoubleClick As MethodInfo = GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
                      Grid(dlg).CurrentCell = Grid(dlg).Rows(0).Cells(0)
                      onCellDoubleClick.Invoke(Grid(dlg), {New DataGridViewCellEventArgs(0, 0)})
                  End Sub)
        UserForm.cmdFind.PerformClick()
        ' The help query's order by 1 lists ACCT01 before ADMIN.
        Assert.Equal("ACCT01,Accounts Clerk;ADMIN,Administrator", listed)
        Assert.Equal("ACCT01", UserForm.userid.Text)
        Assert.Equal("Accounts Clerk", UserForm.username.Text)
    End Sub

    <Fact>
    Public Sub FindClosedWithoutPickLeavesTheForm()
        Open()
        UserForm.cmdPrev.PerformClick()
        OnDialogs(Sub(dlg As Form)
                      ' ADMIN is highlighted but not picked, so HelpShow returns "" and the screen
                      ' keeps ACCT01.
                      Grid(dlg).CurrentCell = Grid(dlg).Rows(1).Cells(0)
                      dlg.Close()
                  End Sub)
        UserForm.cmdFind.PerformClick()
        Assert.Equal("ACCT01", UserForm.userid.Text)
        Assert.Equal("Accounts Clerk", UserForm.username.Text)
    End Sub

    <Fact>
    Public Sub PreviewShowsTheRightsMatrixModally()
        Open()
        Dim shown As Form = Nothing
        Dim modal As Boolean
        OnDialogs(Sub(dlg As Form)
                      shown = dlg
                      modal = dlg.Modal
                      dlg.Close()
                  End Sub)
        UserForm.cmdhtmlprvw.PerformClick()
        Assert.IsType(Of ShowHTMLRpt)(shown)
        Assert.True(modal)
        Assert.True(UserForm.cmdhtmlprvw.Enabled)
        ' ConvertToHtmlFile is non-public and returns the report text, so its output is checked
        ' directly.
        Dim report As String = GetType(ADUserMang).GetMethod("ConvertToHtmlFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(UserForm, Nothing)
        For Each part In {"<h1>Sample Company", ">ADMIN<", ">Administrator<", ">admin@example.com<"}
            Assert.Contains(part, report)
        Next
        Dim cell As String = "<td align='left' valign='top' style='border: solid 1px blue;'>"
        Dim mark As String = "<td align='right' valign='top' style='border: solid 1px blue;'>1</td>"
        For Each menu In {"010101</td>" & cell & "Journal Voucher", "010102</td>" & cell & "Payment Voucher", "020101</td>" & cell & "Item Master"}
            ' Each menu row ends with five cells marked 1, one per right, since ADMIN holds every
            ' right.
            Assert.Contains(menu & "</td>" & String.Concat(Enumerable.Repeat(mark, 5)) & "</tr>", report)
        Next
    End Sub
End Class
