'Find dialog: lists the rows for a help id and returns the chosen row's field, "" when none is chosen.
Public Module HelpModule
    Public Function HelpShow(ByVal helpId As String, ByVal formName As String, ByVal condition As String, ByVal returnField As String) As String
        Dim retval As String = ""
        Dim mQuery As String
        ' Only "userid" has a query; any other help id returns "" and shows no dialog.
        Select Case helpId
            Case "userid"
                mQuery = "select userid,username from adusers "
            Case Else
                Return retval
        End Select
        ' Non-blank condition text is inserted as given after where; order by 1 sorts on the first
        ' column, the user id.
        If Len(Trim(condition)) > 0 Then mQuery = mQuery & "where " & condition & " "
        mQuery = mQuery & "order by 1"

        Dim myFrm As New Form
        Dim myGrid As New DataGridView
        ' Double-click and Enter both call Pick. With no current row the dialog stays open;
        ' otherwise the returnField cell of that row becomes the result and the form closes.
        Dim Pick = Sub()
                       If myGrid.CurrentRow Is Nothing Then Exit Sub
                       retval = myGrid.CurrentRow.Cells(returnField).Value.ToString
                       myFrm.Close()
                   End Sub
        With myGrid
            .Dock = DockStyle.Fill
            .ReadOnly = True
            .AllowUserToAddRows = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .DataSource = GetData(dsnCompType, dsnCompStr, mQuery).DefaultView
        End With
        AddHandler myGrid.CellDoubleClick, Sub(sender As Object, e As DataGridViewCellEventArgs) Pick()
        AddHandler myGrid.KeyDown, Sub(sender As Object, e As KeyEventArgs)
                                       If e.KeyCode <> Keys.Enter Then Exit Sub
                                       e.Handled = True
                                       Pick()
                                   End Sub
        With myFrm
            .Text = "Find"
            .Name = formName & "Help"
            .StartPosition = FormStartPosition.CenterParent
            .Controls.Add(myGrid)
            ' ShowDialog blocks until the form closes; closing without a pick leaves retval as "".
            .ShowDialog()
        End With
        Return retval
    End Function
End Module
