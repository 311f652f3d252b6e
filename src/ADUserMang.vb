Imports MySql.Data.MySqlClient
Imports MySql.Data
''' <summary>
''' Windows form for maintaining the user accounts stored in the adusers table. It browses users one
''' at a time by user id, and in add or edit mode it writes the user row, the per-menu permission
''' rows in aduserauth, a home branch row in aduserbrans and the allowed dashboard list in aduserdb.
''' Two fields drive the whole form: AddMode is 0 (VariantType.Empty) while browsing and 1
''' (VariantType.Null) while adding or editing, and CurRec is 1 when the shown user id exists in the
''' database. Each navigation or command handler sets these flags and then calls InitReco. InitReco
''' sets CurRec from a lookup, has RefrForm fill the controls and permission grid, and has ActiForm
''' enable or lock controls and toolbar buttons for the current mode. The access string read at load
''' decides which toolbar commands are offered.
''' </summary>
Public Class ADUserMang
    Dim ActiInit As VariantType
    ''' <summary>
    ''' Set to 1 (VariantType.Null) when the user id in the userid box was found in adusers, and 0
    ''' otherwise. While editing, 1 keeps the key locked. While browsing, 1 is what lets the edit
    ''' and delete buttons turn on.
    ''' </summary>
    Dim CurRec As VariantType
    ''' <summary>
    ''' Mode flag compared numerically throughout: 0 (VariantType.Empty) means browse and 1
    ''' (VariantType.Null) means add or edit. Tests such as "AddMode &gt;= 1" therefore read as "in
    ''' add or edit mode".
    ''' </summary>
    Dim AddMode As VariantType

    ''' <summary>
    ''' Validation and failure counter for a save or delete. It is reset to 0 at the start of each,
    ''' and each problem found adds 1.
    ''' </summary>
    Dim misErrors As VariantType

    Dim mQuery As String

    Dim MaxCode As VariantType
    Dim CurrCode As VariantType
    Dim mErrMessage As String
    ''' <summary>
    ''' Add, edit, delete and print permissions for this screen, filled from the first four
    ''' characters of sAccess at load.
    ''' </summary>
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    Dim mtranno As Integer
    ''' <summary>
    ''' Holds the permission grid's data source; PopulateDataGridView replaces it each time the grid
    ''' is rebuilt.
    ''' </summary>
    Dim dtTable As DataTable
    Dim dtFindHelpData As DataTable
    Dim mFindQuery As String
    Dim mFindCond As String
    ''' <summary>
    ''' User id shown before Add, Copy or Edit started, so that Revert can return to it.
    ''' </summary>
    Dim oldCode As String = ""

    ''' <summary>
    ''' Turns Enter into Tab for the listed input controls, so Enter moves focus through the form
    ''' instead of triggering a default button. The key code is taken from the message's WParam, so
    ''' modifier keys do not change which case matches. Any other key, or Enter on another control
    ''' type, goes to the base handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim intkeydata As Keys = msg.WParam.ToInt32
        Dim retval As Boolean
        Select Case intkeydata
            Case Keys.Enter
                Select Case Me.ActiveControl.GetType.Name.ToUpper
                    Case "NumericUpDown".ToUpper
                        SendKeys.Send("{tab}")
                        retval = True
                    Case "TextBox".ToUpper
                        SendKeys.Send("{tab}")
                        retval = True
                    Case "RadioButton".ToUpper
                        SendKeys.Send("{tab}")
                        retval = True
                    Case "DateTimePicker".ToUpper
                        SendKeys.Send("{tab}")
                        retval = True
                    Case "ComboBox".ToUpper
                        SendKeys.Send("{tab}")
                        retval = True
                    Case "Checkbox".ToUpper
                        SendKeys.Send("{tab}")
                        retval = True
                    Case "TabControl".ToUpper
                        SendKeys.Send("{tab}")
                        retval = True
                    ' On a SplitContainer the case body is empty, so retval stays False and the
                    ' base handler is not called for Enter.
                    Case "Splitcontainer".ToUpper
                    Case Else
                        retval = MyBase.ProcessCmdKey(msg, keyData)
                End Select
            Case Else
                retval = MyBase.ProcessCmdKey(msg, keyData)
        End Select
        Return retval
    End Function

    ''' <summary>
    ''' Load order matters. The lookups (dashboards, branches, modules, sales persons) are bound
    ''' before RefrRows picks a user id and InitReco loads that user, because RefrForm selects combo
    ''' values by code and ticks dashboard items by name.
    ''' </summary>
    Private Sub ADUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dtDashboards As DataTable
        Dim fname As String
        Dim fileName As String = ""
        ' The window title shows the file version of this assembly's DLL when that file exists
        ' under sComponentPath. If it does not exist, the version part is left blank.
        fname = Me.GetType.Assembly.GetName.Name
        fname = fname + ".dll"
        Dim myFileInfo As FileVersionInfo
        If System.IO.File.Exists(sComponentPath & "\" & fname) = True Then
            myFileInfo = FileVersionInfo.GetVersionInfo(sComponentPath & "\" & fname)
            fileName = myFileInfo.FileVersion.ToString
        End If
        Me.Text = sMenudesc & " @ " & sCompName & " (" & sUserId & ") " & "Ver. " & fileName
        ' Each of the first four characters of sAccess is one flag, and only "1" grants it. For
        ' example, "1101" allows add, edit and print but not delete. A string shorter than four
        ' characters leaves the missing flags False.
        AlowAdd = Mid(sAccess, 1, 1) = "1"
        AlowEdt = Mid(sAccess, 2, 1) = "1"
        AlowDel = Mid(sAccess, 3, 1) = "1"
        AlowPrnt = Mid(sAccess, 4, 1) = "1"
        ' Start in browse mode with no current record, before InitReco decides whether the first
        ' user exists.
        ActiInit = VariantType.Empty
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        dtDashboards = Get_Dashboards()
        DBList.Enabled = True
        DBList.Items.Clear()
        ' DBList is filled with plain names from the dbname column. RefrForm later ticks items by
        ' matching these names case-insensitively.
        For CrrRw As Integer = 0 To dtDashboards.Rows.Count - 1
            DBList.Items.Add(dtDashboards.Rows(CrrRw).Item("dbname"))
        Next CrrRw
        bindBranches()
        bindModules()
        BindSalePersons()
        RefrRows()
        InitReco()
    End Sub

    ''' <summary>
    ''' Loads active sales-person accounts (ctrldetl 2, account type SALES PERSONS, not cancelled)
    ''' sorted by description. The combo shows acctdesc and returns acctcode as SelectedValue, which
    ''' the save copies into spercode.
    ''' </summary>
    Private Sub BindSalePersons()
        mQuery = "select acctcode,acctdesc "
        mQuery = mQuery & "from glaccts "
        mQuery = mQuery & "where (iscancel is null or iscancel<=0) "
        mQuery = mQuery & "and ctrldetl=2 "
        mQuery = mQuery & "and accttype='SALES PERSONS' "
        mQuery = mQuery & "order by acctdesc"
        Dim dtTable As DataTable = GetData(dsnCompType, dsnCompStr, mQuery)
        sperdesc.DisplayMember = "acctdesc"
        sperdesc.ValueMember = "acctcode"
        sperdesc.DataSource = dtTable.DefaultView
        ' With no rows, no item is selected, and saving with Sales Person ticked then fails the
        ' empty-code check.
        If dtTable.Rows.Count < 1 Then Exit Sub
        sperdesc.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Binds the branch combo to ADModule.DTBranches, showing brandesc and returning brancode.
    ''' RefrForm and the save use that code.
    ''' </summary>
    Private Sub bindBranches()
        Dim dtTable As DataTable = ADModule.DTBranches
        brandesc.DisplayMember = "brandesc"
        brandesc.ValueMember = "brancode"
        brandesc.DataSource = dtTable.DefaultView
        If dtTable.Rows.Count < 1 Then Exit Sub
        brandesc.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Binds the default-module combo, using moduleid for both display and value so that RefrForm
    ''' can select it directly by the stored id.
    ''' </summary>
    Private Sub bindModules()
        Dim dtTable As DataTable = ADModule.Get_Modules()
        defaultmodule.DisplayMember = "moduleid"
        defaultmodule.ValueMember = "moduleid"
        defaultmodule.DataSource = dtTable.DefaultView
        If dtTable.Rows.Count < 1 Then Exit Sub
        defaultmodule.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Chooses the user shown at startup: the userid of the last row returned by GetADUsers("").
    ''' With no rows, the box stays empty.
    ''' </summary>
    Private Sub RefrRows()
        userid.Text = ""
        Dim dtTable As DataTable = ADModule.GetADUsers("")
        If dtTable.Rows.Count < 1 Then Exit Sub
        If Not IsDBNull(dtTable.Rows(dtTable.Rows.Count - 1).Item("userid")) Then userid.Text = dtTable.Rows(dtTable.Rows.Count - 1).Item("userid")
    End Sub

    ''' <summary>
    ''' Single entry point for reloading the form. Only in browse mode does it look up the current
    ''' user id to set CurRec (1 if found, 0 if not). In add or edit mode CurRec is left as the
    ''' caller set it. It then always refreshes the data and the control states in that order.
    ''' </summary>
    Private Sub InitReco()
        Dim dtTable As DataTable
        If AddMode = VariantType.Empty Then
            CurRec = VariantType.Empty
            AddMode = VariantType.Empty
            mQuery = "select * from adusers where userid='" & SqlText(userid.Text) & "' "
            dtTable = GetData(dsnCompType, dsnCompStr, mQuery)
            If dtTable.Rows.Count >= 1 Then
                CurRec = VariantType.Null
            End If
        End If
        RefrForm()
        ActiForm()
    End Sub

    ''' <summary>
    ''' Fills the controls from the database according to AddMode and CurRec. The top block runs
    ''' while browsing, or while adding a new record (AddMode 1, CurRec 0). It first resets every
    ''' field to defaults, then either blanks the user id (new record) or loads the stored user.
    ''' When editing an existing record (AddMode 1, CurRec 1), the fields are left as shown. In
    ''' every case the dashboard ticks and the permission grid are reloaded for whatever user id is
    ''' in the box.
    ''' </summary>
    Private Sub RefrForm()
        Dim dtTable, dtTable2 As DataTable
        Dim CrrRw As Integer
        Dim mMenuId As String
        Dim iCrr As Integer
        Dim jCrr As Integer
        If AddMode = VariantType.Empty Or (AddMode = VariantType.Null And CurRec = VariantType.Empty) Then
            ''clear
            isCancel.Visible = False
            islocked.Visible = False
            username.Text = ""
            ' Defaults for a blank record: the password box gets "1", the email box gets "0", and
            ' back-date entry is ticked.
            userpwd.Text = 1
            emailid.Text = 0
            usertype.Checked = False
            Inactive.Checked = False
            noofbdays.Text = 0
            bdateentry.Checked = True
            SalesPers.Checked = False
            spercode.Text = ""
            sperdesc.Text = ""
            dashboardalow.Checked = False
            restrictedaccts.Checked = False
            DBLimitBranCode.Checked = False
            DBLimitUserId.Checked = False
            ReportLimitDays.Text = 0

            ' CurRec 0 means no stored user to load. Only in add mode is the user id cleared as
            ' well, so a browse refresh after a failed lookup keeps the typed id.
            If CurRec <= 0 Then
                If AddMode = VariantType.Null Then
                    userid.Text = ""
                End If
            Else
                dtTable2 = ADModule.GetADUsers(userid.Text)
                If dtTable2.Rows.Count >= 1 Then
                    ' Flag columns are stored as numbers, and any value above 0 counts as set.
                    ' DBNull or 0 shows the box unticked, or keeps the badge hidden.
                    If IsDBNull(dtTable2.Rows(0).Item("inactive")) Then
                        Inactive.Checked = False
                    Else
                        If dtTable2.Rows(0).Item("inactive") <= 0 Then
                            Inactive.Checked = False
                        Else
                            Inactive.Checked = True
                        End If
                    End If
                    ' isCancel and islocked are status badges, not inputs; they are only made
                    ' visible when the stored value is above 0.
                    If IsDBNull(dtTable2.Rows(0).Item("isCancel")) Then
                        isCancel.Visible = False
                    Else
                        If dtTable2.Rows(0).Item("isCancel") <= 0 Then
                            isCancel.Visible = False
                        Else
                            isCancel.Visible = True
                        End If
                    End If
                    If IsDBNull(dtTable2.Rows(0).Item("islocked")) Then
                        islocked.Visible = False
                    Else
                        If dtTable2.Rows(0).Item("islocked") <= 0 Then
                            islocked.Visible = False
                        Else
                            islocked.Visible = True
                        End If
                    End If

                    entruser.Text = IIf(IsDBNull(dtTable2.Rows(0).Item("entruser")), "", dtTable2.Rows(0).Item("entruser"))
                    entrdttm.Text = IIf(IsDBNull(dtTable2.Rows(0).Item("entrdttm")), "", dtTable2.Rows(0).Item("entrdttm"))
                    updtuser.Text = IIf(IsDBNull(dtTable2.Rows(0).Item("updtuser")), "", dtTable2.Rows(0).Item("updtuser"))
                    updtdttm.Text = IIf(IsDBNull(dtTable2.Rows(0).Item("updtdttm")), "", dtTable2.Rows(0).Item("updtdttm"))
                    cancuser.Text = IIf(IsDBNull(dtTable2.Rows(0).Item("cancuser")), "", dtTable2.Rows(0).Item("cancuser"))
                    cancdttm.Text = IIf(IsDBNull(dtTable2.Rows(0).Item("cancdttm")), "", dtTable2.Rows(0).Item("cancdttm"))
                    inactuser.Text = IIf(IsDBNull(dtTable2.Rows(0).Item("inactuser")), "", dtTable2.Rows(0).Item("inactuser"))
                    inactdttm.Text = IIf(IsDBNull(dtTable2.Rows(0).Item("inactdttm")), "", dtTable2.Rows(0).Item("inactdttm"))
                    username.Text = IIf(IsDBNull(dtTable2.Rows(0).Item("username")), "", dtTable2.Rows(0).Item("username"))
                    userpwd.Text = IIf(IsDBNull(dtTable2.Rows(0).Item("userpwd")), "", dtTable2.Rows(0).Item("userpwd"))
                    emailid.Text = IIf(IsDBNull(dtTable2.Rows(0).Item("emailid")), 0, dtTable2.Rows(0).Item("emailid"))
                    ' Only "A" in the usertype column ticks the user-type box. The save writes "A"
                    ' for ticked and "O" for unticked.
                    If IIf(IsDBNull(dtTable2.Rows(0).Item("usertype")), "", dtTable2.Rows(0).Item("usertype")) = "A" Then
                        usertype.Checked = True
                    Else
                        usertype.Checked = False
                    End If
                    ' For the optional flags, a DBNull column leaves the default set in the
                    ' clearing block above. Val turns the stored value into a number, so "1" or 2
                    ' tick the box and 0 unticks it.
                    If IsDBNull(dtTable2.Rows(0).Item("bdateentry")) Then
                    ElseIf Val(dtTable2.Rows(0).Item("bdateentry")) >= 1 Then
                        bdateentry.Checked = True
                    Else
                        bdateentry.Checked = False
                    End If
                    If IsDBNull(dtTable2.Rows(0).Item("salespers")) Then
                    ElseIf Val(dtTable2.Rows(0).Item("salespers")) >= 1 Then
                        SalesPers.Checked = True
                    Else
                        SalesPers.Checked = False
                    End If
                    If IsDBNull(dtTable2.Rows(0).Item("noofbdays")) Then
                    Else
                        noofbdays.Text = Val(dtTable2.Rows(0).Item("noofbdays"))
                    End If
                    If IsDBNull(dtTable2.Rows(0).Item("brancode")) Then
                    Else
                        ' Selecting by value only works because the branch and module combos were
                        ' bound during load. A code not in the list leaves the selection
                        ' unchanged.
                        brandesc.SelectedValue = dtTable2.Rows(0).Item("brancode")
                    End If
                    If IsDBNull(dtTable2.Rows(0).Item("defaultmodule")) Then
                    Else
                        defaultmodule.SelectedValue = dtTable2.Rows(0).Item("defaultmodule")
                    End If
                    If IsDBNull(dtTable2.Rows(0).Item("ReportLimitDays")) Then
                    Else
                        ReportLimitDays.Text = Val(dtTable2.Rows(0).Item("ReportLimitDays"))
                    End If
                    spercode.Text = IIf(IsDBNull(dtTable2.Rows(0).Item("spercode")), "", dtTable2.Rows(0).Item("spercode"))
                    ' The stored description is written into the combo's text rather than selected
                    ' by value, so it shows even if that sales person is no longer in the active
                    ' list.
                    sperdesc.Text = IIf(IsDBNull(dtTable2.Rows(0).Item("sperdesc")), "", dtTable2.Rows(0).Item("sperdesc"))
                    If IsDBNull(dtTable2.Rows(0).Item("dashboardalow")) Then
                    ElseIf Val(dtTable2.Rows(0).Item("dashboardalow")) >= 1 Then
                        dashboardalow.Checked = True
                    Else
                        dashboardalow.Checked = False
                    End If
                    If IsDBNull(dtTable2.Rows(0).Item("restrictedaccts")) Then
                    ElseIf Val(dtTable2.Rows(0).Item("restrictedaccts")) >= 1 Then
                        restrictedaccts.Checked = True
                    Else
                        restrictedaccts.Checked = False
                    End If
                    If IsDBNull(dtTable2.Rows(0).Item("dblimitbrancode")) Then
                    ElseIf Val(dtTable2.Rows(0).Item("dblimitbrancode")) >= 1 Then
                        DBLimitBranCode.Checked = True
                    Else
                        DBLimitBranCode.Checked = False
                    End If
                    If IsDBNull(dtTable2.Rows(0).Item("dblimituserid")) Then
                    ElseIf Val(dtTable2.Rows(0).Item("dblimituserid")) >= 1 Then
                        DBLimitUserId.Checked = True
                    Else
                        DBLimitUserId.Checked = False
                    End If
                End If
            End If
        End If

        ' Every dashboard is unticked first, so that only the names stored for this user end up
        ' ticked. A user id with no rows leaves all of them unticked.
        For CrrRw = 0 To DBList.Items.Count - 1
            DBList.SetItemCheckState(CrrRw, CheckState.Unchecked)
        Next CrrRw

        dtTable = ADModule.GetADUserDashboards(userid.Text)
        For iCrr = 0 To dtTable.Rows.Count - 1
            mMenuId = dtTable.Rows(iCrr).Item("dbname")

            For jCrr = 0 To DBList.Items.Count - 1
                ' Matching ignores case on both sides, because the save writes names in upper case
                ' while the list may hold mixed case.
                If UCase(mMenuId) = DBList.Items(jCrr).ToString.ToUpper Then
                    DBList.SetItemCheckState(jCrr, CheckState.Checked)
                End If
            Next jCrr
        Next iCrr

        PopulateDataGridView()
    End Sub

    ''' <summary>
    ''' Sets what can be used for the current mode. Everything tied to "AddMode &gt;= 1" is usable
    ''' only while adding or editing. The sales-person combo also needs Sales Person ticked, and the
    ''' dashboard list also needs Dashboard ticked.
    ''' </summary>
    Private Sub ActiForm()
        ButtRefr()
        bdateentry.Enabled = AddMode >= 1
        noofbdays.ReadOnly = AddMode < 1
        BView.Enabled = AddMode >= 1
        BAdd.Enabled = AddMode >= 1
        BEdt.Enabled = AddMode >= 1
        BDel.Enabled = AddMode >= 1
        BPrnt.Enabled = AddMode >= 1
        brandesc.Enabled = AddMode >= 1
        defaultmodule.Enabled = AddMode >= 1
        SalesPers.Enabled = AddMode >= 1
        sperdesc.Enabled = (AddMode >= 1) And SalesPers.Checked
        dashboardalow.Enabled = AddMode >= 1
        DBList.Enabled = (AddMode >= 1) And dashboardalow.Checked
        DBLimitBranCode.Enabled = AddMode >= 1
        DBLimitUserId.Enabled = AddMode >= 1
        restrictedaccts.Enabled = AddMode >= 1
        ReportLimitDays.ReadOnly = AddMode < 1
        ' While browsing, every text box and the permission grid are read-only, so nothing typed
        ' can reach a save.
        If AddMode = VariantType.Empty Then
            userid.ReadOnly = True
            username.ReadOnly = True
            userpwd.ReadOnly = True
            emailid.ReadOnly = True
            usertype.Enabled = False
            Inactive.Enabled = False
            DataGridView1.ReadOnly = True
        Else
            userid.ReadOnly = False
            username.ReadOnly = False
            userpwd.ReadOnly = False
            emailid.ReadOnly = False
            usertype.Enabled = True
            Inactive.Enabled = True
            DataGridView1.ReadOnly = False

            userid.Enabled = True
            ' While editing an existing record (CurRec 1) the user id stays read-only and focus
            ' goes to the name. For a new record the id is editable and gets focus.
            userid.ReadOnly = CurRec >= 1
            If userid.ReadOnly = False Then
                userid.Focus()
            Else
                username.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the toolbar for the current mode. Navigation, Find and Exit are always on. While
    ''' browsing, New and Copy need the add right, Edit needs the edit right plus a loaded record,
    ''' Delete follows Edit exactly, and Print needs the print right. While adding or editing, only
    ''' Save and Revert are added.
    ''' </summary>
    Private Sub ButtRefr()
        cmdPrev.Enabled = True
        cmdNext.Enabled = True
        cmdNew.Enabled = False
        cmdEdt.Enabled = False
        cmdDel.Enabled = False
        cmdFind.Enabled = True
        cmdCopy.Enabled = False
        cmdSav.Enabled = False
        cmdRev.Enabled = False
        cmdExt.Enabled = True
        cmdhtmlprvw.Enabled = False
        If AddMode = VariantType.Empty Then
            cmdNew.Enabled = AlowAdd
            cmdEdt.Enabled = (AlowEdt) And (Not CurRec = VariantType.Empty)
            cmdDel.Enabled = cmdEdt.Enabled
            cmdCopy.Enabled = AlowAdd
            cmdhtmlprvw.Enabled = AlowPrnt
            cmdSav.Enabled = False
            cmdRev.Enabled = False
        Else
            cmdSav.Enabled = True
            cmdRev.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Starts a new user only from browse mode. It remembers the shown id for Revert and clears the
    ''' id box. It then sets CurRec 0 and AddMode 1, so InitReco skips the lookup and RefrForm
    ''' clears every field and builds an empty permission grid for a blank id.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        If AddMode = VariantType.Empty Then
            AddMode = VariantType.Null
            CurRec = VariantType.Empty
            oldCode = userid.Text
            userid.Text = ""
            InitReco()
        End If
    End Sub

    ''' <summary>
    ''' Switches to edit mode without reloading, so the values on screen become editable as they
    ''' are. CurRec is kept, which keeps the user id locked for an existing record.
    ''' </summary>
    Private Sub cmdEdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdt.Click
        If AddMode = VariantType.Empty Then
            AddMode = VariantType.Null
            oldCode = userid.Text
        End If
        ActiForm()
    End Sub

    ''' <summary>
    ''' Saves the user in a fixed order: validate; make sure the adusers row exists; update it;
    ''' replace the permission rows; add parent-menu rows; add the branch row; replace the dashboard
    ''' rows. Each statement that reports an error shows it and stops. Statements already run are
    ''' not undone, so a later failure leaves earlier tables updated.
    ''' </summary>
    Private Sub cmdsav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSav.Click
        Dim dtTable, dtTable2 As DataTable
        Dim menuid As String
        Dim i As Integer
        Dim CrrRw As Integer
        Dim mAlowview As Integer
        Dim mAlowadd As Integer
        Dim mAlowedt As Integer
        Dim mAlowdel As Integer
        Dim mAlowprnt As Integer
        Dim mAlowchck As Integer
        Dim sqlstr As String

        ' The code is taken from the combo before validation, so the sales-person check below sees
        ' the current selection. Unticking Sales Person blanks both the code and the description,
        ' so they are saved empty.
        spercode.Text = sperdesc.SelectedValue
        If SalesPers.Checked = False Then
            spercode.Text = ""
            sperdesc.Text = ""
        End If

        ' Each check runs only while no error has been found yet, so the user sees at most one
        ' warning per save attempt.
        misErrors = VariantType.Empty
        If misErrors <= 0 And Len(Trim(userid.Text)) <= 0 Then
            MsgBox("User Id not properly entered!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(username.Text)) <= 0 Then
            MsgBox("User Name not properly entered!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(userpwd.Text)) <= 0 Then
            MsgBox("User Password not written correctly!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 Then
            If SalesPers.Checked = True And Len(Trim(spercode.Text)) <= 0 Then
                MsgBox("Invalid Sales Persons Selected, please select proper one!", MsgBoxStyle.OkOnly, "WARNING")
                misErrors = misErrors + 1
            End If
        End If
        If misErrors > 0 Then
            username.Focus()
            Exit Sub
        End If

        mQuery = "Select * from ADUsers where userid='" & SqlText(userid.Text) & "' "
        dtTable = GetData(dsnCompType, dsnCompStr, mQuery)
        ' New ids get a minimal row (id and iscancel 0) first, so the single UPDATE below can
        ' write every column for both new and existing users.
        If dtTable.Rows.Count <= 0 Then
            mQuery = "Insert Into ADUsers(userid,iscancel) "
            mQuery = mQuery & "values('" & SqlText(userid.Text) & "',0) "
            sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(sErrMessage)) > 0 Then
                MsgBox(sErrMessage)
                Exit Sub
            End If
        End If
        mQuery = "Update ADUsers Set username='" & SqlText(username.Text) & "',"
        mQuery = mQuery & "userpwd='" & SqlText(userpwd.Text) & "',"
        mQuery = mQuery & "emailid='" & SqlText(emailid.Text) & "',"
        mQuery = mQuery & "usertype='" & IIf(usertype.Checked, "A", "O") & "',"
        mQuery = mQuery & "defaultmodule='" & defaultmodule.SelectedValue & "',"
        ' Val turns the branch code into a number, and the number is written unquoted. No
        ' selection gives 0.
        mQuery = mQuery & "brancode=" & Val(brandesc.SelectedValue) & ","
        mQuery = mQuery & "bdateentry=" & IIf(bdateentry.Checked, 1, 0) & ","
        mQuery = mQuery & "SalesPers=" & IIf(SalesPers.Checked, 1, 0) & ","
        mQuery = mQuery & "spercode='" & SqlText(spercode.Text) & "',"
        mQuery = mQuery & "sperdesc='" & SqlText(sperdesc.Text) & "',"
        mQuery = mQuery & "noofbdays=" & Val(noofbdays.Text) & ","
        mQuery = mQuery & "inactive=" & IIf(Inactive.Checked, "1", "0") & ","
        mQuery = mQuery & "dashboardalow=" & IIf(dashboardalow.Checked, 1, 0) & ","
        mQuery = mQuery & "ReportLimitDays=" & Val(ReportLimitDays.Text) & ","
        mQuery = mQuery & "DBLimitBranCode=" & IIf(DBLimitBranCode.Checked, 1, 0) & ","
        mQuery = mQuery & "DBLimitUserId=" & IIf(DBLimitUserId.Checked, 1, 0) & ","
        mQuery = mQuery & "restrictedaccts=" & IIf(restrictedaccts.Checked, 1, 0) & ","
        ' The inactive user and timestamp come from the labels that Inactive_CheckedChanged
        ' filled. Unticking inactive blanks both.
        If Inactive.Checked = True Then
            mQuery = mQuery & "inactuser='" & inactuser.Text & "',"
            mQuery = mQuery & "inactdttm='" & inactdttm.Text & "',"
        Else
            mQuery = mQuery & "inactuser='',inactdttm='',"
        End If
        ' Saving always writes iscancel 0, so saving a deleted (cancelled) user makes it active
        ' again.
        mQuery = mQuery & "iscancel=0 "
        mQuery = mQuery & "Where userid='" & SqlText(userid.Text) & "'"
        sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
        If Len(Trim(sErrMessage)) > 0 Then
            MsgBox(sErrMessage)
            Exit Sub
        End If
        sqlstr = ""
        ' Builds one batch of INSERT statements, one per grid row that grants at least one right.
        ' For example, a row with only View ticked sums to 1 and is kept, while a row with all
        ' five at 0 is skipped. alowchck is always written as 0 here.
        For i = 0 To DataGridView1.Rows.Count - 1
            If IsDBNull(DataGridView1.Rows(i).Cells("menuid")) Then
                Continue For
            End If
            mAlowview = 0
            mAlowadd = 0
            mAlowedt = 0
            mAlowdel = 0
            mAlowprnt = 0
            mAlowchck = 0
            If IsDBNull(DataGridView1.Rows(i).Cells("alowview").Value) Then
            Else
                mAlowview = Val(DataGridView1.Rows(i).Cells("alowview").Value)
            End If
            If IsDBNull(DataGridView1.Rows(i).Cells("alowadd").Value) Then
            Else
                mAlowadd = Val(DataGridView1.Rows(i).Cells("alowadd").Value)
            End If
            If IsDBNull(DataGridView1.Rows(i).Cells("alowedt").Value) Then
            Else
                mAlowedt = Val(DataGridView1.Rows(i).Cells("alowedt").Value)
            End If
            If IsDBNull(DataGridView1.Rows(i).Cells("alowdel").Value) Then
            Else
                mAlowdel = Val(DataGridView1.Rows(i).Cells("alowdel").Value)
            End If
            If IsDBNull(DataGridView1.Rows(i).Cells("alowprnt").Value) Then
            Else
                mAlowprnt = Val(DataGridView1.Rows(i).Cells("alowprnt").Value)
            End If
            If mAlowview + mAlowadd + mAlowedt + mAlowdel + mAlowprnt + mAlowchck <= 0 Then
                Continue For
            End If
            sqlstr &= "Insert Into aduserauth(userid,menuid,"
            sqlstr &= "alowview,alowadd,alowedt,alowdel,alowprnt,alowchck,"
            sqlstr &= "iscancel,updtuser,updtdttm) "
            sqlstr &= "values('" & SqlText(userid.Text) & "',"
            sqlstr &= "'" & DataGridView1.Rows(i).Cells("menuid").Value & "',"
            sqlstr &= mAlowview & "," & mAlowadd & "," & mAlowedt & "," & mAlowdel & "," & mAlowprnt & "," & mAlowchck & ","
            sqlstr &= "0,'" & sUserId & "','" & Format(Now, "yyyyMMddHHmmss") & "'"
            sqlstr &= ");"
        Next i

        ' Existing permission rows are deleted only after the user row is saved. The batch built
        ' above is run right after, so the table ends up holding exactly the rows granted in the
        ' grid.
        mQuery = "delete from aduserauth where userid='" & SqlText(userid.Text) & "' "
        mErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
        If Len(Trim(mErrMessage)) > 0 Then
            misErrors = misErrors + 1
            MsgBox(mErrMessage)
            Exit Sub
        End If

        If Len(Trim(sqlstr)) > 0 Then
            mErrMessage = Exec_SQL(dsnCompType, dsnCompStr, sqlstr)
            If Len(Trim(mErrMessage)) > 0 Then
                misErrors = misErrors + 1
                MsgBox(mErrMessage)
                Exit Sub
            End If
        End If

        sqlstr = ""
        ' Adds view-only rows for the parent menus of every saved permission, taken as the
        ' distinct 2-character and 4-character prefixes of the menu ids. For example, a saved
        ' menuid "AB1203" adds "AB" and "AB12". Both queries read the table before this batch
        ' runs, so they only see the rows written from the grid.
        mQuery = "select distinct left(a.menuid,2) as menuid from aduserauth a "
        mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) "
        mQuery = mQuery & "and a.userid='" & SqlText(Trim(userid.Text)) & "' "
        mQuery = mQuery & "order by 1 "
        dtTable2 = GetData(dsnCompType, dsnCompStr, mQuery)
        For CrrRw = 0 To dtTable2.Rows.Count - 1
            menuid = ""
            If IsDBNull(dtTable2.Rows(CrrRw).Item("menuid")) Then Continue For
            menuid = Trim(dtTable2.Rows(CrrRw).Item("menuid"))

            sqlstr = sqlstr & "insert into aduserauth(userid,menuid,alowview,alowadd,alowedt,alowdel,alowprnt,alowchck,iscancel) "
            sqlstr = sqlstr & "values('" & SqlText(Trim(userid.Text)) & "','" & menuid & "',1,0,0,0,0,0,0);"
        Next CrrRw
        mQuery = "select distinct left(a.menuid,4) as menuid from aduserauth a "
        mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) "
        mQuery = mQuery & "and a.userid='" & SqlText(Trim(userid.Text)) & "' "
        mQuery = mQuery & "order by 1 "
        dtTable2 = GetData(dsnCompType, dsnCompStr, mQuery)
        For CrrRw = 0 To dtTable2.Rows.Count - 1
            menuid = ""
            If IsDBNull(dtTable2.Rows(CrrRw).Item("menuid")) Then Continue For
            menuid = Trim(dtTable2.Rows(CrrRw).Item("menuid"))

            sqlstr = sqlstr & "insert into aduserauth(userid,menuid,alowview,alowadd,alowedt,alowdel,alowprnt,alowchck,iscancel) "
            sqlstr = sqlstr & "values('" & SqlText(Trim(userid.Text)) & "','" & menuid & "',1,0,0,0,0,0,0);"
        Next CrrRw

        If Len(Trim(sqlstr)) > 0 Then
            mErrMessage = Exec_SQL(dsnCompType, dsnCompStr, sqlstr)
            If Len(Trim(mErrMessage)) > 0 Then
                misErrors = misErrors + 1
                MsgBox(mErrMessage)
                Exit Sub
            End If
        End If

        ' Gives the user view access to the selected branch, using INSERT ... SELECT with a NOT
        ' EXISTS guard so that saving again does not add a duplicate row. Branch rows already
        ' stored for the user are left as they are.
        mQuery = "Insert Into aduserbrans(userid,brancode,alowview,iscancel) "
        mQuery = mQuery & "select '" & SqlText(userid.Text) & "'," & Val(brandesc.SelectedValue) & ","
        mQuery = mQuery & "1,0 where not exists(select 1 from aduserbrans x where x.userid='" & SqlText(userid.Text) & "' "
        mQuery = mQuery & "and x.brancode=" & Val(brandesc.SelectedValue) & " "
        mQuery = mQuery & ") "
        sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
        If Len(Trim(sErrMessage)) > 0 Then
            MsgBox(sErrMessage)
            Exit Sub
        End If

        ' The dashboards use a flag-then-delete pattern. Existing rows are marked cancelled first,
        ' the ticked dashboards are inserted as active rows, and only then are the cancelled rows
        ' deleted. If the insert batch reports an error, the method exits before the delete, so
        ' the old rows stay in the table, flagged.
        mQuery = "update aduserdb set iscancel=1 where userid='" & SqlText(Trim(userid.Text)) & "' "
        sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)

        sqlstr = ""
        If dashboardalow.Checked Then
            ' Dashboard names are saved in upper case, and only when Dashboard is ticked.
            ' Unticking it saves the user with no dashboards.
            For Each item As Object In DBList.CheckedItems
                sqlstr &= "insert into aduserdb(userid,dbname,iscancel) "
                sqlstr &= "values('" & SqlText(Trim(userid.Text)) & "','" & UCase(item.ToString) & "',0);"
            Next
        End If
        If Len(Trim(sqlstr)) > 0 Then
            mErrMessage = Exec_SQL(dsnCompType, dsnCompStr, sqlstr)
            If Len(Trim(mErrMessage)) > 0 Then
                misErrors = misErrors + 1
                MsgBox(mErrMessage)
                Exit Sub
            End If
        End If
        mQuery = "delete from aduserdb where userid='" & SqlText(Trim(userid.Text)) & "' and isnull(iscancel,0)>=1 "
        sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)

        ' On success the form returns to browse mode with the record marked as existing (CurRec
        ' 1). It refreshes the control states but does not reload the data, so the screen keeps
        ' showing what was just saved.
        If misErrors <> VariantType.Empty Then
            MsgBox("Saving Failed..." & Trim(mErrMessage))
        Else
            AddMode = VariantType.Empty
            CurRec = VariantType.Null
            ActiForm()
        End If
    End Sub

    ''' <summary>
    ''' Abandons an add or edit and returns to browse mode. It restores the id shown before the edit
    ''' started, unless that was blank. It then reloads from the database, which discards unsaved
    ''' changes on screen.
    ''' </summary>
    Private Sub cmdrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRev.Click
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        If Len(Trim(oldCode)) > 0 Then
            userid.Text = oldCode
        End If
        InitReco()
    End Sub

    ''' <summary>
    ''' Moves to the next user id by text order: the smallest id greater than the current one. For
    ''' example, with ids "A01", "A05" and "B02" and "A05" shown, it moves to "B02". On the last id,
    ''' MIN returns NULL, the box keeps its value, and the same user is reloaded. Ordering is by
    ''' string, so "A10" comes before "A9".
    ''' </summary>
    Private Sub cmdnxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim dtTable As DataTable
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        mQuery = "Select min(userid) as MaxCode from ADUsers where userid>'" & SqlText(userid.Text) & "' "
        dtTable = GetData(dsnCompType, dsnCompStr, mQuery)
        If dtTable.Rows.Count >= 1 Then
            If IsDBNull(dtTable.Rows(0).Item("MaxCode")) = False Then
                userid.Text = dtTable.Rows(0).Item("MaxCode")
            End If
        End If
        InitReco()
    End Sub

    ''' <summary>
    ''' Mirror of Next: the largest id less than the current one. On the first id, MAX returns NULL
    ''' and the current user is reloaded.
    ''' </summary>
    Private Sub cmdprv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        Dim dtTable As DataTable
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        mQuery = "Select max(userid) as MaxCode from ADUsers where userid<'" & SqlText(userid.Text) & "' "
        dtTable = GetData(dsnCompType, dsnCompStr, mQuery)
        If dtTable.Rows.Count >= 1 Then
            If IsDBNull(dtTable.Rows(0).Item("MaxCode")) = False Then
                userid.Text = dtTable.Rows(0).Item("MaxCode")
            End If
        End If
        InitReco()
    End Sub

    Private Sub cmdext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Close()
    End Sub

    ''' <summary>
    ''' In add or edit mode, leaving the id box looks the typed id up. For a new record (CurRec 0)
    ''' whose id already exists, it copies that user's name, password, email, type and inactive flag
    ''' into the form. Because the save updates an existing row by id, saving then changes that user
    ''' rather than creating another.
    ''' </summary>
    Private Sub userid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles userid.LostFocus
        Dim dtTable As DataTable
        If AddMode >= 1 Then
            mQuery = "Select * from ADUsers where userid='" & SqlText(userid.Text) & "'"
            dtTable = GetData(dsnCompType, dsnCompStr, mQuery)
            If dtTable.Rows.Count >= 1 Then
                If CurRec <= 0 Then
                    username.Text = IIf(IsDBNull(dtTable.Rows(0).Item("username")), "", dtTable.Rows(0).Item("username"))
                    userpwd.Text = IIf(IsDBNull(dtTable.Rows(0).Item("userpwd")), "", dtTable.Rows(0).Item("userpwd"))
                    emailid.Text = IIf(IsDBNull(dtTable.Rows(0).Item("emailid")), "", dtTable.Rows(0).Item("emailid"))
                    If IIf(IsDBNull(dtTable.Rows(0).Item("usertype")), "", dtTable.Rows(0).Item("usertype")) = "A" Then
                        usertype.Checked = True
                    Else
                        usertype.Checked = False
                    End If
                    If IsDBNull(dtTable.Rows(0).Item("inactive")) = True Then
                        Inactive.Checked = False
                    Else
                        If dtTable.Rows(0).Item("inactive") <= 0 Then
                            Inactive.Checked = False
                        Else
                            Inactive.Checked = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared lookup for user ids and loads the chosen user in browse mode. A blank
    ''' result, such as a cancelled lookup, leaves the form unchanged.
    ''' </summary>
    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim retval As String = ""
        retval = HelpModule.HelpShow("userid", Me.Name, "", "userid")
        If Len(Trim(retval)) = 0 Then Exit Sub
        userid.Text = retval
        AddMode = VariantType.Empty
        InitReco()
    End Sub

    ''' <summary>
    ''' Builds the permission grid's columns by hand. AutoGenerateColumns is off, so only these
    ''' eight columns appear. Each DataPropertyName matches a column name from
    ''' PopulateDataGridView's query. Columns.Clear runs first because this method is called on
    ''' every reload.
    ''' </summary>
    Private Sub SetupGridView()
        Dim column As New DataGridViewTextBoxColumn
        With column
            .HeaderText = "#."
            .Name = "tranno"
            .DataPropertyName = "tranno"
            .Width = 35
            .ValueType = GetType(Double)
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Dim column2 As DataGridViewTextBoxColumn
        column2 = New DataGridViewTextBoxColumn()
        With column2
            .HeaderText = "MenuId"
            .DataPropertyName = "menuid"
            .Name = "menuid"
            .ValueType = GetType(String)
            .Width = 75
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        Dim column3 As DataGridViewTextBoxColumn
        column3 = New DataGridViewTextBoxColumn()
        With column3
            .HeaderText = "Description"
            .DataPropertyName = "menudesc"
            .Name = "menudesc"
            .ValueType = GetType(String)
            .Width = 200
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        ' The five rights are checkbox columns backed by Decimal values, so ticks show as 1 and 0
        ' in the row values that the save and the HTML report read.
        Dim column4 As DataGridViewCheckBoxColumn
        column4 = New DataGridViewCheckBoxColumn()
        With column4
            .HeaderText = "View"
            .Name = "alowview"
            .DataPropertyName = "alowview"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Dim column5 As DataGridViewCheckBoxColumn
        column5 = New DataGridViewCheckBoxColumn()
        With column5
            .HeaderText = "Add"
            .DataPropertyName = "alowadd"
            .Name = "alowadd"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Dim column6 As DataGridViewCheckBoxColumn
        column6 = New DataGridViewCheckBoxColumn()
        With column6
            .HeaderText = "Edit"
            .DataPropertyName = "alowedt"
            .Name = "alowedt"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Dim column7 As DataGridViewCheckBoxColumn
        column7 = New DataGridViewCheckBoxColumn()
        With column7
            .HeaderText = "Delete"
            .DataPropertyName = "alowdel"
            .Name = "alowdel"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Dim column8 As DataGridViewCheckBoxColumn
        column8 = New DataGridViewCheckBoxColumn()
        With column8
            .HeaderText = "Print"
            .DataPropertyName = "alowprnt"
            .Name = "alowprnt"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        ' Rows cannot be added or deleted by the user; the menu list is fixed by the query, and
        ' only the checkboxes can change.
        With DataGridView1
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AutoGenerateColumns = False
            .AllowUserToResizeColumns = True
            .Columns.Clear()

            .Columns.Add(column)
            .Columns.Add(column2)
            .Columns.Add(column3)
            .Columns.Add(column4)
            .Columns.Add(column5)
            .Columns.Add(column6)
            .Columns.Add(column7)
            .Columns.Add(column8)

            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Lists every visible leaf menu (not cancelled, not a submenu, not hidden) with this user's
    ''' rights. The first query part gives menus that have non-cancelled permission rows for the
    ''' user. The second part gives menus with no permission row at all for the user, with every
    ''' right at 0. DISTINCT merges identical rows, and the result is sorted by menuid.
    ''' </summary>
    Private Sub PopulateDataGridView()
        Call SetupGridView()

        mQuery = "select distinct dt.menuid,dt.menudesc,dt.alowview,dt.alowadd,dt.alowedt,dt.alowdel,dt.alowprnt "
        mQuery = mQuery & "from ("
        mQuery = mQuery & "select a.menuid,b.menudesc,a.alowview,a.alowadd,a.alowedt,a.alowdel,a.alowprnt "
        mQuery = mQuery & "from (aduserauth a inner join admenu b on b.menuid=a.menuid) "
        mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) "
        mQuery = mQuery & "and (b.submenu is null or b.submenu<=0) "
        mQuery = mQuery & "and (b.notshow is null or b.notshow<=0) "
        mQuery = mQuery & "and a.userid='" & SqlText(userid.Text) & "' "

        mQuery = mQuery & "union all "

        mQuery = mQuery & "select a.menuid,a.menudesc,0,0,0,0,0 "
        mQuery = mQuery & "from admenu a "
        mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) "
        mQuery = mQuery & "and (a.submenu is null or a.submenu<=0) "
        mQuery = mQuery & "and (a.notshow is null or a.notshow<=0) "
        mQuery = mQuery & "and not exists(select 1 from aduserauth x where x.menuid=a.menuid and x.userid='" & SqlText(userid.Text) & "') "
        mQuery = mQuery & ") dt "
        mQuery = mQuery & "order by 1 "

        dtTable = GetDataSeq(dsnCompType, dsnCompStr, mQuery)

        DataGridView1.DataSource = dtTable.DefaultView

    End Sub
    ''' <summary>
    ''' Cancels the grid's data errors, such as a cell value that cannot be converted, so no error
    ''' dialog interrupts editing.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the database, which throws away any checkbox changes not yet saved.
    ''' </summary>
    Private Sub cmdrefr1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PopulateDataGridView()
    End Sub

    ''' <summary>
    ''' Grants View on every grid row at once. This and the other four grant buttons are usable only
    ''' in add or edit mode, and nothing is written until Save.
    ''' </summary>
    Private Sub BView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BView.Click
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("alowview").Value = 1
        Next i
    End Sub

    Private Sub BAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAdd.Click
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("alowadd").Value = 1
        Next i
    End Sub

    Private Sub BEdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BEdt.Click
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("alowedt").Value = 1
        Next i
    End Sub

    Private Sub BDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BDel.Click
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("alowdel").Value = 1
        Next i
    End Sub

    Private Sub BPrnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BPrnt.Click
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("alowprnt").Value = 1
        Next i
    End Sub

    ''' <summary>
    ''' Starts a new user based on the one on screen. Unlike New, it does not call RefrForm, so the
    ''' permission grid, dashboards, branch, module and other settings shown are kept as a template.
    ''' Only the identity fields are cleared or set to defaults. Because Sales Person is unticked
    ''' here, the save blanks the sales-person code unless it is ticked again.
    ''' </summary>
    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        If AddMode = VariantType.Empty Then
            AddMode = VariantType.Null
            CurRec = VariantType.Empty
            oldCode = userid.Text
            userid.Text = ""
            isCancel.Visible = False
            islocked.Visible = False
            username.Text = ""
            userpwd.Text = 1
            emailid.Text = 0
            usertype.Checked = False
            Inactive.Checked = False
            noofbdays.Text = 0
            bdateentry.Checked = True
            SalesPers.Checked = False
            ActiForm()
        End If
    End Sub

    ''' <summary>
    ''' Stamps who set the user inactive and when, but only in add or edit mode, so loading a record
    ''' while browsing does not change the stamps. Unticking clears them. The save stores these
    ''' label values.
    ''' </summary>
    Private Sub Inactive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inactive.CheckedChanged
        If AddMode >= 1 Then
            If Inactive.Checked = True Then
                inactuser.Text = sUserId
                inactdttm.Text = Format(Now, "yyyyMMdd HH:mm")
            Else
                inactuser.Text = ""
                inactdttm.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the authorization report as an HTML string and shows it in a modal browser form.
    ''' Nothing is written to disk.
    ''' </summary>
    Private Sub cmdhtmlprvw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdhtmlprvw.Click
        Me.Cursor = Cursors.Default
        Dim myFrm As ShowHTMLRpt
        Dim myStr As String = ""
        myStr = ConvertToHtmlFile()
        Me.Cursor = Cursors.Default
        myFrm = New ShowHTMLRpt
        With myFrm
            .WebBrowser1.DocumentText = myStr
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Renders the report from the controls on screen, not from the database, so unsaved grid
    ''' changes appear in it. It writes header boxes for id, name and email, a table of the grid,
    ''' and two signature lines at the end.
    ''' </summary>
    Private Function ConvertToHtmlFile() As String
        Dim strHTML As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim i, j As Integer
        Dim strhdr, strcls As String

        strHTML.Append("<html xmlns='http://www.w3.org/1999/xhtml'>")
        strHTML.Append("<head>")
        strHTML.Append("<title>")
        strHTML.Append("</title>")
        strHTML.Append("<style>")
        strHTML.Append("p.ex1 {")
        strHTML.Append("padding-bottom: 25px;")
        strHTML.Append("}")
        strHTML.Append("</style>")
        strHTML.Append("</head>")
        strHTML.Append("<body>")
        strHTML.Append("<br />")
        strHTML.Append("<center><h1>" & sCompName & "</center></h1>")
        strHTML.Append("<center><h3>User Authorization Matrix</center></h3>")
        strHTML.Append("<br />")

        strHTML.Append("<table align='left' cellpadding='5' cellspacing='0' style='font-size: small;'>")
        strHTML.Append("<tr align='left' valign='top'>")
        strHTML.Append("<td width='90px' align='right' valign='top' >User Id :</td>")
        strHTML.Append("<td width='120px' align='left' valign='top' style='border: solid 1px blue;'>")
        strHTML.Append(userid.Text)
        strHTML.Append("</td>")
        strHTML.Append("</tr>")
        strHTML.Append("</table>")

        strHTML.Append("<br />")
        strHTML.Append("<br />")

        strHTML.Append("<table align='left' cellpadding='5' cellspacing='0' style='font-size: small;'>")
        strHTML.Append("<tr align='left' valign='top'>")
        strHTML.Append("<td width='90px' align='right' valign='top' >Name :</td>")
        strHTML.Append("<td width='300px' align='left' valign='top' style='border: solid 1px blue;'>")
        strHTML.Append(username.Text)
        strHTML.Append("</td>")
        strHTML.Append("</tr>")
        strHTML.Append("</table>")

        strHTML.Append("<br />")
        strHTML.Append("<br />")

        strHTML.Append("<table align='left' cellpadding='5' cellspacing='0' style='font-size: small;'>")
        strHTML.Append("<tr align='left' valign='top'>")
        strHTML.Append("<td width='90px' align='right' valign='top' >eMail Id :</td>")
        strHTML.Append("<td width='300px' align='left' valign='top' style='border: solid 1px blue;'>")
        strHTML.Append(emailid.Text)
        strHTML.Append("</td>")
        strHTML.Append("</tr>")
        strHTML.Append("</table>")

        strHTML.Append("<br />")
        strHTML.Append("<br />")

        strhdr = ""
        ' Column filters use Contains, which checks for substrings. A grid column is printed only
        ' if its upper-cased Name appears in strhdr, and it is right-aligned only if it also
        ' appears in strcls. For example, "tranno" becomes "TRANNO", which is not in strhdr, so it
        ' is skipped. "menuid" is printed left-aligned, and "alowview" is printed right-aligned.
        strhdr = "ROWID,MENUID,MENUDESC,ALOWVIEW,ALOWADD,ALOWEDT,ALOWDEL,ALOWPRNT"
        strcls = ""
        strcls = "ROWID,ALOWVIEW,ALOWADD,ALOWEDT,ALOWDEL,ALOWPRNT"

        strHTML.Append("<p class='ex1'>")
        strHTML.Append("<table width='100%' align='center' border='1px' cellpadding='5' cellspacing='0' ")
        strHTML.Append("style='border: solid 1px blue; font-size: x-small;'>")
        strHTML.Append("<tr align='center' valign='top'>")
        For i = 0 To DataGridView1.Columns.Count - 1
            If strhdr.Contains(DataGridView1.Columns(i).Name.ToUpper) = True Then
                strHTML.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
                strHTML.Append(DataGridView1.Columns(i).HeaderText)
                strHTML.Append("</td>")
            End If
        Next
        strHTML.Append("</tr>")
        For i = 0 To DataGridView1.Rows.Count - 1
            strHTML.Append("<tr align='left' valign='top'>")
            For j = 0 To DataGridView1.Columns.Count - 1
                If strhdr.Contains(DataGridView1.Columns(j).Name.ToUpper) = True Then
                    If strcls.Contains(DataGridView1.Columns(j).Name.ToUpper) = True Then
                        strHTML.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
                        ' Empty or blank cells get a non-breaking space so their borders still
                        ' draw. Checkbox cells print their stored value, such as 1 or 0.
                        If IsDBNull(DataGridView1.Rows(i).Cells(j).Value) Then
                            strHTML.Append("&nbsp")
                        ElseIf Len(Trim(DataGridView1.Rows(i).Cells(j).Value)) <= 0 Then
                            strHTML.Append("&nbsp")
                        Else
                            strHTML.Append(DataGridView1.Rows(i).Cells(j).Value)
                        End If
                        strHTML.Append("</td>")
                    Else
                        strHTML.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                        If IsDBNull(DataGridView1.Rows(i).Cells(j).Value) Then
                            strHTML.Append("&nbsp")
                        ElseIf Len(Trim(DataGridView1.Rows(i).Cells(j).Value)) <= 0 Then
                            strHTML.Append("&nbsp")
                        Else
                            strHTML.Append(DataGridView1.Rows(i).Cells(j).Value)
                        End If
                        strHTML.Append("</td>")
                    End If
                End If
            Next j
            strHTML.Append("</tr>")
        Next i

        strHTML.Append("<br />")
        strHTML.Append("<br />")
        strHTML.Append("<br />")
        strHTML.Append("<br />")

        strHTML.Append("<p>")
        strHTML.Append("<table align='center' cellpadding='5' cellspacing='0' style='font-size: small;'>")
        strHTML.Append("<tr align='center' valign='top'>")
        strHTML.Append("<td width='200px' align='center' valign='top' ><hr style='border: 1px solid black;'/></td>")
        strHTML.Append("<td width='200px' align='center' valign='top' ><hr style='border: 1px solid black;'/></td>")
        strHTML.Append("</tr>")
        strHTML.Append("</table>")

        strHTML.Append("<table align='center' cellpadding='5' cellspacing='0' style='font-size: small;'>")
        strHTML.Append("<tr align='center' valign='top'>")
        strHTML.Append("<td width='200px' align='center' valign='top' >Administration</td>")
        strHTML.Append("<td width='200px' align='center' valign='top' >Authorized By</td>")
        strHTML.Append("</tr>")
        strHTML.Append("</table>")

        strHTML.Append("</table>")
        strHTML.Append("</p>")

        strHTML.Append("</body>")
        strHTML.Append("</html>")
        Return strHTML.ToString
    End Function

    ''' <summary>
    ''' Keeps the sales-person code box in step with the combo while the user picks, not only at
    ''' save time.
    ''' </summary>
    Private Sub sperdesc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sperdesc.SelectedIndexChanged
        spercode.Text = sperdesc.SelectedValue
    End Sub

    ''' <summary>
    ''' Turns the sales-person combo on or off as Sales Person is ticked, but only while editing. In
    ''' browse mode ActiForm keeps it off.
    ''' </summary>
    Private Sub SalesPers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesPers.CheckedChanged
        If AddMode >= 1 Then
            sperdesc.Enabled = (AddMode >= 1) And SalesPers.Checked
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the dashboard list: it is usable only while editing and with Dashboard ticked.
    ''' </summary>
    Private Sub dashboardalow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dashboardalow.CheckedChanged
        If AddMode >= 1 Then
            DBList.Enabled = (AddMode >= 1) And dashboardalow.Checked
        End If
    End Sub

    ''' <summary>
    ''' Deletes the shown user from browse mode after a Yes/No confirmation. The adusers row is not
    ''' removed: it is marked cancelled with the current user and time. Permission, branch and
    ''' dashboard rows are left in place. Afterwards the form clears the id and fields, shows the
    ''' grid for a blank id, and stays in browse mode.
    ''' </summary>
    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Dim DummyVar As Object
        If AddMode = VariantType.Empty Then
            DummyVar = MsgBox("Are You Sure, Delete this Record ?", MsgBoxStyle.YesNo, "Question")
            If DummyVar = MsgBoxResult.Yes Then
                misErrors = VariantType.Empty
                mErrMessage = ""
                mQuery = "update adusers set iscancel=1,cancuser='" & sUserId & "',cancdttm='" & Format(Now, "yyyyMMdd HHmm") & "' where "
                mQuery = mQuery & "userid='" & SqlText(Trim(userid.Text)) & "' "
                mErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
                If Len(Trim(mErrMessage)) > 0 Then
                    misErrors = misErrors + 1
                    MsgBox("Cancellation Failed ...... " & Trim(mErrMessage))
                    Exit Sub
                End If
                MsgBox("Code deleted Seccessfully!")
                userid.Text = ""
                CurRec = VariantType.Empty
                RefrForm()
                ActiForm()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prepares a value to sit inside a single-quoted SQL literal: backslashes are doubled first,
    ''' then single quotes are doubled. For example, It's becomes It''s, and a\b becomes a\\b. Every
    ''' user-typed id, name and password in this form's queries goes through it. Branch codes,
    ''' dashboard names and menu ids are added without it.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function
End Class
