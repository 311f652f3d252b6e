'Stand-in for the ERP menu program, which is not part of this project: that program signs the user in,
'sets the session values and opens the User Profile screen. This one takes the session values from its
'settings (App.config) and runs the screen.
Module Program
    Sub Main()
        With ConfigurationManager.AppSettings
            dsnCompType = .Item("dsnCompType")
            dsnCompStr = .Item("dsnCompStr")
            sUserId = .Item("sUserId")
            sCompName = .Item("sCompName")
            sMenudesc = .Item("sMenudesc")
            sAccess = .Item("sAccess")
        End With
        sComponentPath = IO.Path.GetDirectoryName(GetType(ADUserMang).Assembly.Location)
        Application.Run(New ADUserMang)
    End Sub
End Module
