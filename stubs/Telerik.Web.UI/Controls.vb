' Stand-in for Telerik UI for ASP.NET AJAX, which no registry serves: only the four controls that
' the page class builds, with only the members that it calls.

''' <summary>A container that renders the markup inside it.</summary>
Public Class RadCodeBlock
    Inherits System.Web.UI.Control
End Class

''' <summary>ASP.NET's ScriptManager does the script work.</summary>
Public Class RadScriptManager
    Inherits System.Web.UI.ScriptManager
End Class

''' <summary>Takes its settings as string attributes, kept in view state.</summary>
Public Class RadAjaxManager
    Inherits System.Web.UI.Control
    Implements System.Web.UI.IAttributeAccessor

    Public Function GetAttribute(ByVal key As String) As String Implements System.Web.UI.IAttributeAccessor.GetAttribute
        Return CStr(ViewState(key))
    End Function

    Public Sub SetAttribute(ByVal key As String, ByVal value As String) Implements System.Web.UI.IAttributeAccessor.SetAttribute
        ViewState(key) = value
    End Sub
End Class

''' <summary>A panel with width, height and CSS class.</summary>
Public Class RadAjaxPanel
    Inherits System.Web.UI.WebControls.Panel
End Class
