Namespace Passwordstate

    Public Class Common

        ''' <summary>
        ''' Sends a session with no signed-in user to the sign-in page, which returns to the given path
        ''' afterwards, and ends the request.
        ''' </summary>
        Public Shared Sub QuerySessionStatus(ByVal path As String)
            Dim context As Global.System.Web.HttpContext = Global.System.Web.HttpContext.Current
            If CStr(context.Session("UserID")) = "" Then
                context.Response.Redirect("~/signin.aspx?ReturnUrl=" & HttpUtility.UrlEncode(path), True)
            End If
        End Sub

        ''' <summary>The styling, from the CSSStyling setting, so that the look changes without a build.</summary>
        Public Shared Function ReturnCSSStyling() As String
            Return "<style type=""text/css"">" & ConfigurationManager.AppSettings("CSSStyling") & "</style>"
        End Function

    End Class

End Namespace
