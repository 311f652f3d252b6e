''' <summary>
''' Dialog form that the User Profile preview button opens modally.
''' </summary>
Public Class ShowHTMLRpt

End Class
