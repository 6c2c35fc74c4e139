' Code-behind for the popup that reports a host whose record already exists. The page's control
' builders fill its protected fields, and Page_Load writes the message text on the first load
' only.
Imports Passwordstate

Public Class hosts_hosts_hostexistsalert
    Inherits System.Web.UI.Page

    Protected WithEvents litHead As Global.System.Web.UI.WebControls.Literal

    Protected WithEvents RadCodeBlock1 As Global.Telerik.Web.UI.RadCodeBlock

    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead

    Protected WithEvents RadScriptManager1 As Global.Telerik.Web.UI.RadScriptManager

    Protected WithEvents RadAjaxManager1 As Global.Telerik.Web.UI.RadAjaxManager

    Protected WithEvents Image2 As Global.System.Web.UI.WebControls.Image

    Protected WithEvents label1 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents RadCodeBlock2 As Global.Telerik.Web.UI.RadCodeBlock

    Protected WithEvents label2 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents CloseButton As Global.System.Web.UI.WebControls.LinkButton

    Protected WithEvents MainPanel As Global.Telerik.Web.UI.RadAjaxPanel

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' On postbacks nothing is rewritten, so the labels keep their text through view state.
        If Not Page.IsPostBack Then

            ' Session status is checked against this page's path before any content is filled.
            Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

            ' A leading newline separates the styling markup from the head content before it.
            litHead.Text = Environment.NewLine & Common.ReturnCSSStyling()

            Dim hostID As String = Host.QueryHostID(Session("FullHostName"))

            ' The host name taken from session is HTML-encoded, so any markup in it displays as
            ' text.
            label1.Text = "The Host record of name '" & HttpUtility.HtmlEncode(Session("FullHostName")) & "' already exists in the database - possibly the Host is set to Unmanaged."
            label2.Text = "Please click the Close button to return to the previous screen."

        End If

    End Sub

End Class
