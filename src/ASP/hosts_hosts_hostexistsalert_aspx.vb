' Builds the control tree for a small popup page that tells the user a host record already exists,
' and connects each control to the matching protected field of the code-behind base class. The
' constructor loads shared resources once per process. FrameworkInitialize then points the page at
' the shared string resource and calls __BuildControlTree, which assembles the head and the form
' by calling the per-control builders in document order, and finally registers the file
' dependencies. Each builder creates one control, assigns it to its inherited field, sets its ID
' and properties, and appends children through IParserAccessor, so literal markup and controls
' interleave exactly as in the page.
Namespace ASP
    Public Class hosts_hosts_hostexistsalert_aspx
        Inherits Global.hosts_hosts_hostexistsalert
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared across all instances, so the string resource and the dependency list are loaded
        ''' only by the first page constructed; later constructions skip that block.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's string resource; the resource-based literals in the head take their
        ''' markup from it by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the markup file and its code-behind, registered again on every request
        ''' in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            ' Set on every instance, outside the initialization check, so each page knows its own
            ' virtual path even when the shared state is already loaded.
            Me.AppRelativeVirtualPath = "~/hosts/hosts/hostexistsalert.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' A VB upper bound of 1 gives a two-element array: one slot for the markup file
                ' and one for its code-behind.
                Dim dependencies(1) As String
                dependencies(0) = "~/hosts/hosts/hostexistsalert.aspx"
                dependencies(1) = "~/hosts/hosts/hostexistsalert.aspx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False stops the framework from binding Page_* methods by name; Page_Load is
        ''' still attached through its Handles clause in the base class.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As System.Web.UI.HtmlControls.HtmlLink
            Dim link As New System.Web.UI.HtmlControls.HtmlLink()
            ' The ~ prefix is resolved against the application root when the link renders.
            link.Href = "~/App_Themes/stylesheet-8000.css"
            ' HtmlLink has no typed properties for rel and type, so they are written as plain
            ' attributes through IAttributeAccessor.
            CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As System.Web.UI.HtmlControls.HtmlTitle
            ' The title element is still emitted, but no text is set on it here.
            Dim title As New System.Web.UI.HtmlControls.HtmlTitle()
            Return title
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As System.Web.UI.WebControls.Literal
            Dim literal As New System.Web.UI.WebControls.Literal()
            ' Assigning the inherited field lets Page_Load fill this literal with styling markup
            ' later.
            litHead = literal
            literal.ID = "litHead"
            Return literal
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadCodeBlock1() As Telerik.Web.UI.RadCodeBlock
            Dim codeBlock As New Telerik.Web.UI.RadCodeBlock()
            RadCodeBlock1 = codeBlock
            codeBlock.ID = "RadCodeBlock1"
            Dim parser As System.Web.UI.IParserAccessor = codeBlock
            ' The code block's only content is the first 566 characters of the string resource,
            ' starting at offset 0.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 566, True))
            Return codeBlock
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As System.Web.UI.HtmlControls.HtmlHead
            Dim head As New System.Web.UI.HtmlControls.HtmlHead("head")
            Head1 = head
            head.ID = "Head1"
            ' Children are added in document order: stylesheet link, script tags for jQuery and a
            ' script library, title, styling literal, a second resource slice, then the code
            ' block. Reordering these calls reorders the rendered head.
            Dim link As System.Web.UI.HtmlControls.HtmlLink = __BuildControl__control2()
            Dim title As System.Web.UI.HtmlControls.HtmlTitle
            Dim literal As System.Web.UI.WebControls.Literal
            Dim codeBlock As Telerik.Web.UI.RadCodeBlock
            Dim parser As System.Web.UI.IParserAccessor = head
            parser.AddParsedSubObject(link)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-1.9.1.min.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8000.min.js""></script>" & vbCrLf & "    "))
            title = __BuildControl__control3()
            parser.AddParsedSubObject(title)
            literal = __BuildControllitHead()
            parser.AddParsedSubObject(literal)
            ' This slice starts at 566, exactly where the code block's slice ends (0 + 566), and
            ' runs 418 characters to offset 984.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(566, 418, True))
            codeBlock = __BuildControlRadCodeBlock1()
            parser.AddParsedSubObject(codeBlock)
            Return head
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
            Dim scriptManager As New Telerik.Web.UI.RadScriptManager()
            RadScriptManager1 = scriptManager
            scriptManager.ID = "RadScriptManager1"
            ' The timeout is in seconds, so 3600 lets partial postbacks run for up to one hour.
            scriptManager.AsyncPostBackTimeout = 3600
            Return scriptManager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
            Dim ajaxManager As New Telerik.Web.UI.RadAjaxManager()
            RadAjaxManager1 = ajaxManager
            ' Any theme skin is applied before the ID and attribute are set, so the values set
            ' below take precedence over the skin.
            ajaxManager.ApplyStyleSheetSkin(Me)
            ajaxManager.ID = "RadAjaxManager1"
            ' Passed as a raw attribute through IAttributeAccessor, unlike the script manager
            ' above, which sets the timeout as a typed property.
            CType(ajaxManager, System.Web.UI.IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            Return ajaxManager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImage2() As System.Web.UI.WebControls.Image
            Dim image As New System.Web.UI.WebControls.Image()
            Image2 = image
            image.ApplyStyleSheetSkin(Me)
            image.ID = "Image2"
            ' The small hosts icon shown before the popup's heading text.
            image.ImageUrl = "~/images/black-hosts-16.png"
            image.ImageAlign = System.Web.UI.WebControls.ImageAlign.Baseline
            Return image
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllabel1() As System.Web.UI.WebControls.Label
            Dim label As New System.Web.UI.WebControls.Label()
            ' Page_Load fills label1 with the message that names the existing host.
            label1 = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "label1"
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadCodeBlock2() As Telerik.Web.UI.RadCodeBlock
            Dim codeBlock As New Telerik.Web.UI.RadCodeBlock()
            RadCodeBlock2 = codeBlock
            codeBlock.ID = "RadCodeBlock2"
            Dim label As System.Web.UI.WebControls.Label
            Dim parser As System.Web.UI.IParserAccessor = codeBlock
            ' The whitespace literals on either side keep the label indented as it is in the page
            ' markup.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
            label = __BuildControllabel1()
            parser.AddParsedSubObject(label)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
            Return codeBlock
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllabel2() As System.Web.UI.WebControls.Label
            Dim label As New System.Web.UI.WebControls.Label()
            ' Page_Load fills label2 with the instruction to close the popup.
            label2 = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "label2"
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlCloseButton() As System.Web.UI.WebControls.LinkButton
            Dim button As New System.Web.UI.WebControls.LinkButton()
            CloseButton = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "CloseButton"
            button.CssClass = "stLink2"
            button.Text = "Close"
            ' Because validation is skipped, clicking Close is never blocked by validators on the
            ' page.
            button.CausesValidation = False
            ' The client script CloseWindow() runs in the browser when the link is clicked, before
            ' the link's own postback script.
            button.OnClientClick = "CloseWindow();"
            ' Style is passed as a raw attribute and gives 25 pixels of space to the button's
            ' right.
            CType(button, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "margin-right: 25px;")
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
            Dim panel As New Telerik.Web.UI.RadAjaxPanel()
            MainPanel = panel
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = "MainPanel"
            Dim image As System.Web.UI.WebControls.Image
            Dim codeBlock As Telerik.Web.UI.RadCodeBlock
            Dim label As System.Web.UI.WebControls.Label
            Dim button As System.Web.UI.WebControls.LinkButton
            Dim parser As System.Web.UI.IParserAccessor
            ' A width and height of 100 percent make the panel fill its containing div.
            panel.Width = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
            panel.Height = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
            panel.CssClass = "mainPanel"
            parser = panel
            ' Opens the inner containers and the title div that hold the icon and heading. Their
            ' closing tags come in later literals, so the sequence of literals must stay balanced
            ' when any of them is edited.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                <div id=""innerPageContainer"" class=""innerPageContainer"">" & vbCrLf & "                    <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & vbCrLf & "                        <div class=""title"">" & vbCrLf & "                            "))
            image = __BuildControlImage2()
            parser.AddParsedSubObject(image)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("&nbsp;&nbsp;Host Record Exists in Database</div>" & vbCrLf & "                        <div class=""line"" style=""width: 300px;""></div>" & vbCrLf & "                        <div style=""padding: 10px; padding-top: 15px;"">" & vbCrLf & "                            "))
            codeBlock = __BuildControlRadCodeBlock2()
            parser.AddParsedSubObject(codeBlock)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <br /><br />" & vbCrLf & "                            "))
            label = __BuildControllabel2()
            parser.AddParsedSubObject(label)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "                <div id=""popupFooter"" class=""popupFooter"">" & vbCrLf & "                    "))
            ' The close button sits in the footer div, outside the padded content area.
            button = __BuildControlCloseButton()
            parser.AddParsedSubObject(button)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            "))
            Return panel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
            Dim form As New System.Web.UI.HtmlControls.HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim scriptManager As Telerik.Web.UI.RadScriptManager
            Dim ajaxManager As Telerik.Web.UI.RadAjaxManager
            Dim panel As Telerik.Web.UI.RadAjaxPanel
            Dim parser As System.Web.UI.IParserAccessor = form
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        "))
            ' The script manager is added to the form before the ajax manager and panel, which
            ' depend on it for partial postbacks.
            scriptManager = __BuildControlRadScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        "))
            ajaxManager = __BuildControlRadAjaxManager1()
            parser.AddParsedSubObject(ajaxManager)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        <div id=""outerPageContainer"" class=""outerPageContainer"" style=""overflow: auto !important;"">" & vbCrLf & "            "))
            panel = __BuildControlMainPanel()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & "            " & vbCrLf & "    "))
            Return form
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As hosts_hosts_hostexistsalert_aspx)
            ' View state encryption is forced on for this page, whether or not any control asks
            ' for it.
            __ctrl.ViewStateEncryptionMode = System.Web.UI.ViewStateEncryptionMode.Always
            ' Culture is set up before any control is built.
            InitializeCulture()
            Dim head As System.Web.UI.HtmlControls.HtmlHead
            Dim form As System.Web.UI.HtmlControls.HtmlForm
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' The page itself is the root: doctype and opening html tag, then the head, then the
            ' body with its form, then the closing tags.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControlHead1()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>"))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' This must come before the tree is built, because the resource-based literals read
            ' their markup through this pointer.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' Registers the markup and code-behind files captured in the constructor as
            ' dependencies of this page.
            AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so form, query string and cookie values are checked as
            ' they are read.
            Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' The same constant is returned for every instance of this page type.
            Return -1311994155
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal currentContext As System.Web.HttpContext)
            ' Defers entirely to the base page, whose lifecycle runs FrameworkInitialize and then
            ' Page_Load.
            MyBase.ProcessRequest(currentContext)
        End Sub

    End Class
End Namespace
