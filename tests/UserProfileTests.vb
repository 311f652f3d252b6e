''' <summary>
''' Checks the User Profile screen end to end against the sample data. Each test opens the screen
''' through ScreenFixture, clicks buttons and sets controls as a user would, then reads the screen's
''' fields or queries the tables with Rows to see what was stored. The sample data holds two users,
''' ACCT01 and ADMIN, with ADMIN shown on open, and three leaf menus. Prompts are answered through
''' OnDialogs and their texts gathered in Messages, so an empty Messages means no prompt appeared.
''' </summary>
Public Class UserProfileTests
    Inherits ScreenFixture

    ''' <summary>
    ''' Flattens the rights grid to tranno, menuid and the five rights per row, joined by ";" in
    ''' grid order: "1,010101,1,1,0,0,0" is view and add only.
    ''' </summary>
    Private Function GridRights() As String
        Return String.Join(";", UserForm.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(
            Function(r) String.Join(",", {"tranno", "menuid", "alowview", "alowadd", "alowedt", "alowdel", "alowprnt"}.Select(Function(c) r.Cells(c).Value))))
    End Function

    <Fact>
    Public Sub OpenShowsTheLastUserWithListsDashboardsAndRights()
        Open()
        Dim dll As String = GetType(ADUserMang).Assembly.Location
        ' The title is menu description @ company (user id) Ver. followed by the file version of
        ' the screen's assembly.
        Assert.Equal("User Profile @ Sample Company (TESTER) Ver. " & FileVersionInfo.GetVersionInfo(dll).FileVersion, UserForm.Text)
        Assert.Equal(2, UserForm.brandesc.Items.Count)
        Assert.Equal(3, UserForm.defaultmodule.Items.Count)
        Assert.Equal(2, UserForm.sperdesc.Items.Count)
        ' DBList holds every dashboard in name order, as Get_Dashboards returns them.
        Assert.Equal({"CASHFLOW", "SALES"}, UserForm.DBList.Items.Cast(Of Object).Select(Function(i) i.ToString))
        Assert.Equal("ADMIN", UserForm.userid.Text)
        Assert.Equal("Administrator", UserForm.username.Text)
        Assert.Equal("admin@example.com", UserForm.emailid.Text)
        Assert.True(UserForm.usertype.Checked)
        ' ADMIN has only CASHFLOW active in aduserdb, and all five rights on each of the three
        ' menus, which are numbered 1 to 3.
        Assert.Equal({"CASHFLOW"}, UserForm.DBList.CheckedItems.Cast(Of Object).Select(Function(i) i.ToString))
        Assert.Equal("1,010101,1,1,1,1,1;2,010102,1,1,1,1,1;3,020101,1,1,1,1,1", GridRights())
    End Sub

    <Fact>
    Public Sub PreviousAndNextBrowseInIdOrder()
        Open()
        UserForm.cmdPrev.PerformClick()
        Assert.Equal("ACCT01", UserForm.userid.Text)
        Assert.Equal("Accounts Clerk", UserForm.username.Text)
        ' The branch is chosen by its code (2) and the default module by its module id.
        Assert.Equal(2, UserForm.brandesc.SelectedValue)
        Assert.Equal("SALES", UserForm.defaultmodule.SelectedValue)
        Assert.True(UserForm.SalesPers.Checked)
        Assert.Equal("1,010101,1,1,0,0,0;2,010102,0,0,0,0,0;3,020101,0,0,0,0,0", GridRights())
        ' A second Previous at the first user stays on ACCT01.
        UserForm.cmdPrev.PerformClick()
        Assert.Equal("ACCT01", UserForm.userid.Text)
        UserForm.cmdNext.PerformClick()
        Assert.Equal("ADMIN", UserForm.userid.Text)
        Assert.Equal("Administrator", UserForm.username.Text)
    End Sub

    ''' <summary>
    ''' Starts a new entry and fills every field that Save checks; the password contains a backslash
    ''' so the test can see it stored as typed. Passing "" for salesPerson clears the list selection
    ''' while the Sales person box stays ticked.
    ''' </summary>
    Private Sub FillNewUser(ByVal id As String, Optional ByVal salesPerson As String = "SP002")
        UserForm.cmdNew.PerformClick()
        UserForm.userid.Text = id
        UserForm.username.Text = "New User"
        UserForm.userpwd.Text = "se\cret"
        UserForm.emailid.Text = "new@example.com"
        UserForm.brandesc.SelectedValue = 2
        UserForm.defaultmodule.SelectedValue = "SALES"
        UserForm.SalesPers.Checked = True
        If salesPerson = "" Then UserForm.sperdesc.SelectedIndex = -1 Else UserForm.sperdesc.SelectedValue = salesPerson
        UserForm.dashboardalow.Checked = True
        ' Index 1 is SALES, the second dashboard in name order.
        UserForm.DBList.SetItemChecked(1, True)
        ' Only menu 010101 gets view and add.
        UserForm.DataGridView1.Rows(0).Cells("alowview").Value = 1
        UserForm.DataGridView1.Rows(0).Cells("alowadd").Value = 1
    End Sub

    <Fact>
    Public Sub NewUserIsSavedWithRightsParentsBranchAndDashboards()
        Open()
        FillNewUser("NEWU")
        UserForm.cmdSav.PerformClick()
        Assert.Empty(Messages)
        ' The salesperson's description is stored alongside its code, and the new user is stored
        ' as not cancelled.
        Assert.Equal("New User,se\cret,new@example.com,O,SALES,2,1,SP002,Carl Dunn,1,0", Rows(
            "select username,userpwd,emailid,usertype,defaultmodule,brancode,salespers,spercode,sperdesc,dashboardalow,iscancel from adusers where userid='NEWU'"))
        ' Granting one leaf right also stores its parent menus with view only, taken from
        ' two-character levels of the id: 010101 gives 01 and 0101.
        Assert.Equal("01,1,0;0101,1,0;010101,1,1", Rows("select menuid,alowview,alowadd from aduserauth where userid='NEWU' order by menuid"))
        Assert.Equal("2", Rows("select brancode from aduserbrans where userid='NEWU'"))
        Assert.Equal("SALES", Rows("select dbname from aduserdb where userid='NEWU' and iscancel=0"))
        ' Save is disabled after a save succeeds.
        Assert.False(UserForm.cmdSav.Enabled)
    End Sub

    <Theory>
    <InlineData("userid", "User Id not properly entered!")>
    <InlineData("username", "User Name not properly entered!")>
    <InlineData("userpwd", "User Password not written correctly!")>
    <InlineData("sperdesc", "Invalid Sales Persons Selected, please select proper one!")>
    Public Sub SaveStopsWithItsMessageAndWritesNothing(ByVal field As String, ByVal message As String)
        Open()
        ' The sperdesc case leaves the list unselected; every other case blanks the named control,
        ' found anywhere on the form.
        If field = "sperdesc" Then
            FillNewUser("NEWU", "")
        Else
            FillNewUser("NEWU")
            UserForm.Controls.Find(field, True)(0).Text = ""
        End If
        UserForm.cmdSav.PerformClick()
        Application.DoEvents()
        Assert.Equal({message}, Messages)
        ' Still only the two sample users, and no rights rows for the new id or a blank one, so
        ' the check stops Save before anything is written. Save stays enabled so the user can
        ' correct the field.
        Assert.Equal("2", Rows("select count(*) from adusers"))
        Assert.Equal("", Rows("select menuid from aduserauth where userid in ('NEWU','')"))
        Assert.True(UserForm.cmdSav.Enabled)
    End Sub

    <Fact>
    Public Sub EditSavesTheStoredUser()
        Open()
        UserForm.cmdEdt.PerformClick()
        ' Edit locks the id, so saving updates the stored user instead of adding one.
        Assert.True(UserForm.userid.ReadOnly)
        UserForm.username.Text = "Chief Administrator"
        UserForm.dashboardalow.Checked = True
        UserForm.DBList.SetItemChecked(0, False)
        UserForm.DBList.SetItemChecked(1, True)
        UserForm.cmdSav.PerformClick()
        Assert.Equal("Chief Administrator", Rows("select username from adusers where userid='ADMIN'"))
        ' After CASHFLOW is unticked and SALES ticked, SALES is ADMIN's only dashboard with
        ' iscancel 0.
        Assert.Equal("SALES", Rows("select dbname from aduserdb where userid='ADMIN' and iscancel=0"))
        Assert.Equal("010101,1,1,1,1,1;010102,1,1,1,1,1;020101,1,1,1,1,1", Rows(
            "select menuid,alowview,alowadd,alowedt,alowdel,alowprnt from aduserauth where userid='ADMIN' and length(menuid)=6 order by 1"))
    End Sub

    <Fact>
    Public Sub RevertPutsBackWhatIsStored()
        Open()
        UserForm.cmdNew.PerformClick()
        ' Reverting a new entry goes back to the user shown before it, ADMIN.
        UserForm.cmdRev.PerformClick()
        Assert.Equal("ADMIN", UserForm.userid.Text)
        UserForm.cmdPrev.PerformClick()
        UserForm.cmdEdt.PerformClick()
        UserForm.username.Text = "Changed"
        ' Reverting during an edit reloads ACCT01 from the table: the unsaved name is dropped and
        ' nothing is written.
        UserForm.cmdRev.PerformClick()
        Assert.Equal("ACCT01", UserForm.userid.Text)
        Assert.Equal("Accounts Clerk", UserForm.username.Text)
        Assert.Equal("Accounts Clerk", Rows("select username from adusers where userid='ACCT01'"))
        Assert.False(UserForm.cmdSav.Enabled)
    End Sub

    <Fact>
    Public Sub CopyGivesTheNewUserTheRightsOfTheCopied()
        Open()
        UserForm.cmdPrev.PerformClick()
        ' Copy clears the id but keeps the other fields and the rights grid, so only the id and
        ' name need typing.
        UserForm.cmdCopy.PerformClick()
        Assert.Equal("", UserForm.userid.Text)
        UserForm.userid.Text = "ACCT02"
        UserForm.username.Text = "Second Clerk"
        UserForm.cmdSav.PerformClick()
        Assert.Empty(Messages)
        Assert.Equal("Second Clerk", Rows("select username from adusers where userid='ACCT02'"))
        ' Same rights as ACCT01, parent rows included.
        Assert.Equal("01,1,0;0101,1,0;010101,1,1", Rows("select menuid,alowview,alowadd from aduserauth where userid='ACCT02' order by menuid"))
    End Sub

    <Fact>
    Public Sub DeleteCancelsTheUserAfterYesOnly()
        Open()
        ' No is pressed at the confirmation, so the row is unchanged: iscancel stays 0 and
        ' cancuser stays empty.
        OnDialogs(Press("No"))
        UserForm.cmdDel.PerformClick()
        Assert.Equal("0,", Rows("select iscancel,cancuser from adusers where userid='ADMIN'"))
        ' The confirmation and the notice that follows each take one queued answer, in order.
        OnDialogs(Press("Yes"), Press("OK"))
        UserForm.cmdDel.PerformClick()
        ' Both confirmation texts and the notice are recorded, in the order they appeared; the
        ' notice is compared exactly as the screen spells it.
        Assert.Equal({"Are You Sure, Delete this Record ?", "Are You Sure, Delete this Record ?", "Code deleted Seccessfully!"}, Messages)
        Assert.Equal("", UserForm.userid.Text & UserForm.username.Text)
        Assert.False(UserForm.cmdEdt.Enabled)
        Assert.False(UserForm.cmdDel.Enabled)
        ' Delete only marks the row as cancelled, with the user and a time stamp; the row itself
        ' stays.
        Assert.Equal("1,TESTER,1", Rows("select iscancel,cancuser,length(cancdttm)>0 from adusers where userid='ADMIN'"))
        ' From the emptied form, Next lands on a user that is not cancelled; one more Next reaches
        ' ADMIN, and its cancelled mark is shown.
        UserForm.cmdNext.PerformClick()
        Assert.False(UserForm.isCancel.Visible)
        UserForm.cmdNext.PerformClick()
        Assert.Equal("ADMIN", UserForm.userid.Text)
        Assert.True(UserForm.isCancel.Visible)
    End Sub

    <Fact>
    Public Sub RightButtonsTickEveryMenuAndSaveStoresThem()
        Open()
        UserForm.cmdPrev.PerformClick()
        UserForm.cmdEdt.PerformClick()
        ' Each right button ticks its column on every menu row.
        For Each button In {UserForm.BView, UserForm.BAdd, UserForm.BEdt, UserForm.BDel, UserForm.BPrnt}
            button.PerformClick()
        Next
        UserForm.cmdSav.PerformClick()
        Assert.Equal("010101,1,1,1,1,1;010102,1,1,1,1,1;020101,1,1,1,1,1", Rows(
            "select menuid,alowview,alowadd,alowedt,alowdel,alowprnt from aduserauth where userid='ACCT01' and length(menuid)=6 order by 1"))
    End Sub

    <Fact>
    Public Sub AccessWithoutRightsLeavesTheChangingButtonsDisabled()
        ' An access string of all zeros leaves New, Edit, Delete, Copy and Preview disabled, while
        ' Find stays usable.
        Open("0000")
        For Each button In {UserForm.cmdNew, UserForm.cmdEdt, UserForm.cmdDel, UserForm.cmdCopy, UserForm.cmdhtmlprvw}
            Assert.False(button.Enabled, button.Name)
        Next
        Assert.True(UserForm.cmdFind.Enabled)
    End Sub

    <Fact>
    Public Sub CloseEndsTheForm()
        Open()
        UserForm.cmdExt.PerformClick()
        Assert.True(UserForm.IsDisposed)
    End Sub

    <Fact>
    Public Sub InactiveStampsAndTicksEnableTheirLists()
        Open()
        UserForm.cmdPrev.PerformClick()
        ' The salesperson list is enabled only while editing with Sales person ticked; DBList
        ' follows the dashboard tick in the same way.
        Assert.False(UserForm.sperdesc.Enabled)
        UserForm.cmdEdt.PerformClick()
        Assert.True(UserForm.sperdesc.Enabled)
        UserForm.SalesPers.Checked = False
        Assert.False(UserForm.sperdesc.Enabled)
        Assert.False(UserForm.DBList.Enabled)
        UserForm.dashboardalow.Checked = True
        Assert.True(UserForm.DBList.Enabled)
        ' Ticking Inactive stamps the signed-in user and a time onto the form.
        UserForm.Inactive.Checked = True
        Assert.Equal("TESTER", UserForm.inactuser.Text)
        UserForm.cmdSav.PerformClick()
        ' Unticking Sales person saves salespers as 0 with an empty code.
        Assert.Equal("1,TESTER," & UserForm.inactdttm.Text & ",0,", Rows("select inactive,inactuser,inactdttm,salespers,spercode from adusers where userid='ACCT01'"))
        Dim stamp As String = "TESTER," & UserForm.inactdttm.Text
        UserForm.Close()
        ' A reopened screen shows the stored stamp, and a later edit that leaves Inactive alone
        ' keeps it rather than stamping again.
        UserForm = New ADUserMang
        UserForm.Show()
        UserForm.cmdPrev.PerformClick()
        Assert.Equal(stamp, UserForm.inactuser.Text & "," & UserForm.inactdttm.Text)
        UserForm.cmdEdt.PerformClick()
        UserForm.username.Text = "Renamed Clerk"
        UserForm.cmdSav.PerformClick()
        Assert.Equal("Renamed Clerk," & stamp, Rows("select username,inactuser,inactdttm from adusers where userid='ACCT01'"))
    End Sub

    <Fact>
    Public Sub ExistingIdTypedInNewFillsItsDetails()
        Open()
        UserForm.cmdNew.PerformClick()
        UserForm.userid.Text = "ACCT01"
        ' Moving focus off the id box makes the screen look up the typed id; an id that already
        ' exists fills in its stored details.
        UserForm.userid.Focus()
        UserForm.username.Focus()
        Application.DoEvents()
        Assert.Equal("Accounts Clerk", UserForm.username.Text)
        Assert.Equal("clerk@example.com", UserForm.emailid.Text)
    End Sub
End Class
