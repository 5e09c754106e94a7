Public Class clsSmartUtility
    ''' <summary>
    ''' The control panel's theme: the name in web.config's appSettings key CPTheme, which must be a
    ''' folder in App_Themes.
    ''' </summary>
    Public Shared Function GetCPTheme() As String
        Return System.Configuration.ConfigurationManager.AppSettings("CPTheme")
    End Function
End Class
