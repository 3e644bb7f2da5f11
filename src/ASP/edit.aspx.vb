Imports System.Reflection
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Page that edits the administration roles held by one user or security group. It builds its
    ''' whole control tree in code, in markup order. Fields it assigns, such as RadTreeView1,
    ''' SaveButton and UserID, come from the base class admin_securityadmins_edit.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class admin_securityadmins_edit_aspx
        Inherits Global.admin_securityadmins_edit
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared across instances, so the file dependency list is built on the first construction
        ''' in the application domain and reused by every later one.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the wrapped dependency list made from the markup and code-behind paths. It stays
        ''' Nothing until the first constructor run fills it. After that it is only handed back to
        ''' AddWrappedFileDependencies in FrameworkInitialize, so its type is Object and nothing
        ''' here looks inside it.
        ''' </summary>
        Private Shared __fileDependencies As Object
        ''' <summary>
        ''' Resolved once for the type. It is Nothing when the Page Inspector tracing assembly
        ''' cannot be loaded, and then every trace call on this page does nothing.
        ''' </summary>
        Private Shared __PageInspector_SetTraceDataMethod As MethodInfo = __PageInspector_LoadHelper("SetTraceData")

        ''' <summary>
        ''' Runs for every request, because the framework builds a new page instance each time. It
        ''' sets this instance's app-relative path, fills the shared dependency list on the first
        ''' construction only, and lifts the script timeout for the request being served.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            ' The same path string is the first entry of the dependency list below. Moving or
            ' renaming the page means changing both, so that the path and the dependency agree.
            Me.AppRelativeVirtualPath = "~/admin/securityadmins/edit.aspx"
            ' The flag decides whether the list is built, not a Nothing check on
            ' __fileDependencies. Once the flag is set, every later construction skips this block
            ' and reuses the stored list.
            If Not __initialized Then
                ' The markup file and its code-behind file. A change to either one invalidates
                ' this page, and the framework rebuilds it.
                Dim dependencies() As String = {"~/admin/securityadmins/edit.aspx", "~/admin/securityadmins/edit.aspx.vb"}
                ' The list is only prepared and stored here. It is registered per instance in
                ' FrameworkInitialize, which passes this stored value to
                ' AddWrappedFileDependencies.
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                ' Set only after the assignment above succeeds. If GetWrappedFileDependencies
                ' throws, the flag stays False and the next construction builds the list again.
                __initialized = True
            End If
            ' ScriptTimeout is in seconds. 30,000,000 s is about 347 days (30,000,000 / 86,400),
            ' far longer than any request will run, so the execution timeout does not end requests
            ' of this page.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' False means handlers such as Page_Load are not bound by name. Each handler must be wired
        ''' with Handles or AddHandler, or it never runs.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Fixed text that opens the document: blank lines, the doctype and the html element with
        ''' the XHTML namespace. Its closing html tag comes last, from __BuildControl__control81, so
        ''' these two literals bracket everything else that __BuildControlTree adds.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
            ' Each trace call passes the control and fixed values for the inspector. The call only
            ' has an effect when the helper method was found.
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 202, 68, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' throwOnError is False, so a missing assembly gives Nothing instead of an exception.
        ''' ignoreCase is False, so helperName must match the method name exactly.
        ''' </summary>
        Private Shared Function __PageInspector_LoadHelper(ByVal helperName As String) As MethodInfo
            ' Called only from the shared field initializer, so the type is looked up once for the
            ' class. A failed load leaves Nothing in the field for good and is not retried on
            ' later requests.
            Dim helperType As Type = Type.GetType("Microsoft.VisualStudio.Web.PageInspector.Runtime.WebForms.TraceHelpers, Microsoft.VisualStudio.Web.PageInspector.Tracing, Version=15.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", False, False)
            If helperType IsNot Nothing Then
                ' GetMethod by name alone returns Nothing when no public method has that name, and
                ' throws AmbiguousMatchException when several overloads share it. Whatever comes
                ' back is stored in the shared field as it is.
                Return helperType.GetMethod(helperName)
            Else
                ' With no helper type the shared method field stays Nothing, and the guard in
                ' __PageInspector_SetTraceData checks for that before each invoke.
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Each build function that returns a control calls this once, passing the new control,
        ''' Nothing, two integers and a flag. The array is allocated on every call, even when the
        ''' helper is missing and nothing is invoked.
        ''' </summary>
        Private Sub __PageInspector_SetTraceData(ByVal parameters As Object())
            ' The shared field is written only by its initializer, so it is read here without
            ' locking and every instance sees the same value.
            If __PageInspector_SetTraceDataMethod IsNot Nothing Then
                ' The helper is static, hence the Nothing target. The array must match the
                ' helper's parameter list, or Invoke throws.
                __PageInspector_SetTraceDataMethod.Invoke(Nothing, parameters)
            End If
        End Sub

        ''' <summary>
        ''' Builds the stylesheet link, the first child of the head. HtmlLink exposes Href as a
        ''' property but has none for rel or type, so those two go through IAttributeAccessor and
        ''' render as plain attributes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim ctrl As New HtmlLink()
            ' HtmlLink resolves the "~" against the application root when it renders, so this path
            ' still works when the site runs under a virtual directory.
            ctrl.Href = "~/App_Themes/stylesheet-8000.css"
            ' SetAttribute writes into the control's Attributes collection. Setting the same name
            ' again replaces the earlier value instead of adding a second attribute.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 306, 81, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Adds two script tags to the head after the stylesheet. Neither tag is async or deferred,
        ''' so the browser runs them in the order written, the jQuery file before the site library.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As LiteralControl
            ' These script paths are plain text and are never resolved. They always start at the
            ' site root "/", unlike the stylesheet path above.
            Dim ctrl As New LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-3.3.1.min.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8397.min.js""></script>" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 387, 171, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the head's title element. It sits after the scripts and before litHead, so a
        ''' title set from code renders at that place in the head.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlTitle
            ' Empty in markup. Setting Page.Title from code writes into this control.
            Dim ctrl As New HtmlTitle()
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 558, 15, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Every named control on this page follows this pattern. The new control is stored in the
        ''' base-class field first, then given an ID equal to that field name, so base-class code
        ''' reaches it through the field without a FindControl lookup.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As Literal
            Dim ctrl As New Literal()
            ' Empty in markup. Anything it adds to the head has to be set from code.
            litHead = ctrl
            ctrl.ID = "litHead"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 575, 43, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Holds an empty inline script block. It is the only child of RadCodeBlock2, so any script
        ''' later written into it renders inside that code block at the end of the head.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "   <script type=""text/javascript"">" & vbCrLf & "      " & vbCrLf & "   </script>" & vbCrLf & "   ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 680, 63, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' RadCodeBlock is a Telerik container for inline script and code blocks. Here it wraps
        ''' only the empty script literal and renders it at the end of the head, after litHead.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadCodeBlock2() As Telerik.Web.UI.RadCodeBlock
            Dim ctrl As New Telerik.Web.UI.RadCodeBlock()
            RadCodeBlock2 = ctrl
            ctrl.ID = "RadCodeBlock2"
            ' Children go in through IParserAccessor.AddParsedSubObject, the same entry the page
            ' parser uses for markup children. Every container here that holds controls, from the
            ' head to the buttons, takes its children this way. Only tree nodes go in through
            ' Nodes.Add instead.
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control6())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 624, 142, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the server-side head. Because it is an HtmlHead in the control tree, Page.Header
        ''' returns it, which lets code set the title or add head content at run time.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim ctrl As New HtmlHead("head")
            Head1 = ctrl
            ctrl.ID = "Head1"
            Dim parser As IParserAccessor = ctrl
            ' The call order is the order in the rendered head: stylesheet, scripts, title,
            ' litHead, then the code block.
            parser.AddParsedSubObject(__BuildControl__control3())
            parser.AddParsedSubObject(__BuildControl__control4())
            parser.AddParsedSubObject(__BuildControl__control5())
            parser.AddParsedSubObject(__BuildControllitHead())
            parser.AddParsedSubObject(__BuildControlRadCodeBlock2())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 270, 505, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Opens the body. The closing body tag is in __BuildControl__control81, after form1, so
        ''' apart from whitespace the body holds only the form.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 775, 14, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Whitespace kept from the markup. LiteralControls like this one only reproduce the
        ''' markup's layout and carry no behavior, so removing them changes the rendered text but no
        ''' logic.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "         ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 821, 11, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' RadScriptManager is Telerik's subclass of ScriptManager, and a page may hold only one
        ''' ScriptManager. A second one added anywhere on this page would make the page fail during
        ''' initialization.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
            Dim ctrl As New Telerik.Web.UI.RadScriptManager()
            RadScriptManager1 = ctrl
            ctrl.ID = "RadScriptManager1"
            ' AsyncPostBackTimeout is in seconds. 3600 lets a partial postback from the AJAX
            ' panels run for up to one hour.
            ctrl.AsyncPostBackTimeout = 3600
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 832, 119, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Opens outerPageContainer. Its closing div is the first tag in __BuildControl__control77,
        ''' after MainPanel, so MainPanel renders inside this container and the three invisible
        ''' TextBoxes come after it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "     <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 951, 73, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' First child of MainPanel. It opens innerPageContainer, paddingContainer and the title
        ''' div. The title div closes in __BuildControl__control11, and the two containers close in
        ''' __BuildControl__control76, the last child of MainPanel.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "            <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & "         <div class=""title"">")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1124, 189, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Heading icon inside the title div. Image renders ImageUrl through ResolveClientUrl, so
        ''' the ~ path becomes a URL that also works when the application runs under a virtual
        ''' directory.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlImage2() As Image
            Dim ctrl As New Image()
            Image2 = ctrl
            ' ApplyStyleSheetSkin runs before the properties are set, so the values assigned here
            ' override any stylesheet-theme skin. The same order holds for every skinned control
            ' on this page.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image2"
            ctrl.ImageUrl = "~/images/black-security-admins-16.png"
            ' Baseline aligns the icon with the text baseline of the heading that follows it.
            ctrl.ImageAlign = ImageAlign.Baseline
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1313, 111, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Finishes the heading text and closes the title div. It then draws a 320 px divider and
        ''' opens the outer table whose first cell holds the instructions, and OwnRecordLabel
        ''' follows inside that same cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As LiteralControl
            Dim ctrl As New LiteralControl("&nbsp;Modify Security Administrator Roles</div> " & vbCrLf & "    <div class=""line"" style=""width: 320px;""></div>  " & vbCrLf & "        <table>" & vbCrLf & "             <tr>" & vbCrLf & "                <td>To modify the Users or Security Groups Security Administrator roles, please make changes to the roles below and click on the 'Save' button.<br /><br />" & vbCrLf & "                ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1424, 329, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlOwnRecordLabel() As Label
            Dim ctrl As New Label()
            OwnRecordLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "OwnRecordLabel"
            ' requiredField is only a CSS class on the rendered span. It sets the notice's look
            ' and attaches no validation.
            ctrl.CssClass = "requiredField"
            ' Hidden by default. It renders nothing until code sets Visible to True.
            ctrl.Visible = False
            ' Label does not encode Text, so the <br /> tags are emitted as HTML line breaks.
            ctrl.Text = "Please Note: You are not allowed to make changes to your own account, or a security group you are a member of - you will need to ask another Security Administrator to do this for you.<br /><br />"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1753, 292, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Closes the instruction cell and opens the nested tables of the form grid. The first
        ''' row's caption cell is 175 px wide and 25 px high, and the value cell after it shares the
        ''' 25 px height.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td>" & vbCrLf & "                <table>" & vbCrLf & "                <tr><td>" & vbCrLf & "                <table>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td style=""height: 25px; width: 175px;"">")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2045, 258, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Caption in the left column of the name row. Its value partner is UserSGLabel, in the
        ''' next cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel5() As Label
            Dim ctrl As New Label()
            Label5 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label5"
            ctrl.Text = "User or Security Group :"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2303, 82, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As LiteralControl
            Dim ctrl As New LiteralControl("</td>" & vbCrLf & "                            <td style=""height: 25px;"">")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2385, 61, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Value cell of the name row, beside the caption from Label5.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUserSGLabel() As Label
            Dim ctrl As New Label()
            UserSGLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "UserSGLabel"
            ' Empty in markup and shown in bold. It stays blank unless code fills it.
            ctrl.Text = ""
            ' Font.Bold renders as an inline font-weight style on the span. That overrides class
            ' rules from the stylesheet unless they are marked !important.
            ctrl.Font.Bold = True
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2446, 80, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Closes the name row and opens the roles row. The caption cell is 150 px wide and aligned
        ''' to the top, so Label2 stays level with the top of the tall tree box beside it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As LiteralControl
            Dim ctrl As New LiteralControl("</td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td style=""width: 150px; vertical-align: top"">")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2526, 142, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Caption for the roles tree, in the top-aligned left cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel2() As Label
            Dim ctrl As New Label()
            Label2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label2"
            ctrl.Text = "Roles :"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2668, 65, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Opens the tree box: 320 px wide, 364 px high, 5 px top padding and a light gray border.
        ''' overflow-y auto adds a scroll bar only when the tree is taller than the box. The box
        ''' closes with the first div tag in __BuildControl__control72.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As LiteralControl
            Dim ctrl As New LiteralControl("</td>" & vbCrLf & "                            <td>" & vbCrLf & "                                <div style=""width: 320px; height: 364px; padding-top: 5px; overflow-y: auto; border: 1px; border-style:solid; border-color: lightgray;"">" & vbCrLf & "                                ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2733, 243, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Leading whitespace inside RadAjaxPanel3, ahead of the tree.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As LiteralControl
            Dim ctrl As New LiteralControl(" " & vbCrLf & "                                " & vbCrLf & "                                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3058, 73, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Role node. Text is the label the user sees, and Value is a separate string carried by
        ''' the node. Every role under the first group has a Value that starts with "PS ".
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As Telerik.Web.UI.RadTreeNode
            ' Role nodes have no ID and no field, so code reaches them only through RadTreeView1's
            ' node collections. Each node is built by its own function and attached by its group's
            ' collection-filling sub.
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            ' ApplyStyleSheetSkin is declared on Control, hence the cast. As for every other
            ' skinned control here, the skin goes on before Text, Value and ImageUrl, so these
            ' values win over the skin.
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Account Discovery"
            ' Same-named roles in different groups differ only by prefix. For example, "Auditing"
            ' is "PS Auditing" here and "PR Auditing" under the third group.
            ctrl.Value = "PS Account Discovery"
            ' Icons are app-relative paths, and a file may serve more than one node. The
            ' credentials icon is used by Encryption Keys and Remote Session Management, and the
            ' reporting icon by Auditing Graphs and Reporting.
            ctrl.ImageUrl = "~/images/black-discover-hosts-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3706, 160, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Active Directory Domains"
            ctrl.Value = "PS Active Directory Domains"
            ctrl.ImageUrl = "~/images/black-active-directory-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3920, 176, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Auditing"
            ' Worked example of the prefix rule: Text "Auditing" with the prefix "PS " gives the
            ' Value "PS Auditing", 11 characters. The third group's node with the same Text has
            ' the Value "PR Auditing".
            ctrl.Value = "PS Auditing"
            ctrl.ImageUrl = "~/images/black-auditing-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4150, 136, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Auditing Graphs"
            ctrl.Value = "PS Auditing Graphs"
            ctrl.ImageUrl = "~/images/black-reporting-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4340, 151, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Authorized Web Servers"
            ' Text and Value of this node match apart from the prefix, as for most nodes in this
            ' group. The two exceptions are Feature Access and Remote Session Management.
            ctrl.Value = "PS Authorized Web Servers"
            ctrl.ImageUrl = "~/images/black-web-servers-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4545, 167, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Backups and Upgrades"
            ctrl.Value = "PS Backups and Upgrades"
            ctrl.ImageUrl = "~/images/black-backups-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4767, 159, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Bad Passwords"
            ctrl.Value = "PS Bad Passwords"
            ctrl.ImageUrl = "~/images/black-bad-passwords-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4980, 151, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Browser Extension Settings"
            ctrl.Value = "PS Browser Extension Settings"
            ctrl.ImageUrl = "~/images/black-internet-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5185, 172, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Email Notification Groups"
            ctrl.Value = "PS Email Notification Groups"
            ctrl.ImageUrl = "~/images/black-notification-groups-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5411, 181, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Email Templates"
            ctrl.Value = "PS Email Templates"
            ctrl.ImageUrl = "~/images/black-email-templates-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5649, 157, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Emergency Access"
            ctrl.Value = "PS Emergency Access"
            ctrl.ImageUrl = "~/images/black-emergency-access-16.png"
            ' Emergency Access sits between Email Templates and Encryption Keys in the tree. That
            ' position comes from the Add calls in __BuildControl__control19, not from the
            ' function's number.
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5860, 160, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Encryption Keys"
            ctrl.Value = "PS Encryption Keys"
            ctrl.ImageUrl = "~/images/black-credentials-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6074, 153, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Error Console"
            ctrl.Value = "PS Error Console"
            ctrl.ImageUrl = "~/images/black-warning-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6281, 145, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Export All Passwords"
            ctrl.Value = "PS Export All Passwords"
            ctrl.ImageUrl = "~/images/black-export-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6480, 158, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ' Text and Value differ beyond the prefix here: the label is "Feature Access" but the
            ' value is "PS Menu Access". Changing the Text leaves the Value as it is.
            ctrl.Text = "Feature Access"
            ctrl.Value = "PS Menu Access"
            ctrl.ImageUrl = "~/images/black-feature-access-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6695, 151, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "High Availability Nodes"
            ctrl.Value = "PS High Availability Nodes"
            ' High Availability Nodes shares the building icon with the second group's Site
            ' Locations node.
            ctrl.ImageUrl = "~/images/black-building-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6948, 166, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Host Types & Operating Systems"
            ' The ampersand is a literal character of the Value string.
            ctrl.Value = "PS Host Types & Operating Systems"
            ctrl.ImageUrl = "~/images/black-hosts-os-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7168, 180, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Images and Account Types"
            ctrl.Value = "PS Images and Account Types"
            ctrl.ImageUrl = "~/images/black-custom-images-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7402, 173, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "License Information"
            ctrl.Value = "PS License Information"
            ctrl.ImageUrl = "~/images/black-licensing-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7633, 159, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Password Folders"
            ctrl.Value = "PS Password Folders"
            ctrl.ImageUrl = "~/images/black-password-folders-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7889, 160, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Password Generator Policies"
            ctrl.Value = "PS Password Generator Policies"
            ctrl.ImageUrl = "~/images/black-password-generators-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8103, 185, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Password Lists"
            ' Password Lists is added before Password List Templates in __BuildControl__control19,
            ' so the tree shows them in that order.
            ctrl.Value = "PS Password Lists"
            ctrl.ImageUrl = "~/images/black-password-lists-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8342, 154, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Password List Templates"
            ctrl.Value = "PS Password List Templates"
            ctrl.ImageUrl = "~/images/black-password-list-templates-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8550, 181, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Password Strength Policies"
            ctrl.Value = "PS Password Strength Policies"
            ctrl.ImageUrl = "~/images/black-strength-policies-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8837, 181, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Privileged Account Credentials"
            ctrl.Value = "PS Privileged Account Credentials"
            ctrl.ImageUrl = "~/images/black-privileged-accounts-16.png"
            ' Privileged Account Credentials appears in both the first and the third group. Only
            ' the values PS Privileged Account Credentials and PR Privileged Account Credentials
            ' keep the two apart.
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 9096, 191, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "PowerShell Scripts"
            ctrl.Value = "PS PowerShell Scripts"
            ctrl.ImageUrl = "~/images/black-powershell-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 9341, 158, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Remote Session Management"
            ' As with Feature Access, the label and the value differ: "Remote Session Management"
            ' against "PS Remote Sessions".
            ctrl.Value = "PS Remote Sessions"
            ' The same icon file as on Encryption Keys.
            ctrl.ImageUrl = "~/images/black-credentials-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 9553, 163, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Reporting"
            ctrl.Value = "PS Reporting"
            ctrl.ImageUrl = "~/images/black-reporting-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 9770, 139, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Security Administrators"
            ctrl.Value = "PS Security Administrators"
            ' The same icon file that Image2 shows in the page heading.
            ctrl.ImageUrl = "~/images/black-security-admins-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 9963, 173, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Security Groups"
            ctrl.Value = "PS Security Groups"
            ctrl.ImageUrl = "~/images/black-security-groups-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 10190, 157, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "System Settings"
            ctrl.Value = "PS System Settings"
            ctrl.ImageUrl = "~/images/black-system-settings-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 10401, 157, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "User Accounts"
            ctrl.Value = "PS User Accounts"
            ctrl.ImageUrl = "~/images/black-user-accounts-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 10612, 151, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "User Account Policies"
            ctrl.Value = "PS User Account Policies"
            ctrl.ImageUrl = "~/images/black-user-account-policies-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 10817, 175, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the first group's child collection, which __BuildControl__control18 passes in as
        ''' ctrl.Nodes. Because the sub takes the collection instead of returning a list, ordering
        ''' stays in one place: each Add appends, so moving a line moves that role in the tree.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As Telerik.Web.UI.RadTreeNodeCollection)
            ' The Add order is the display order. There are 33 role nodes (control20 to control52)
            ' in the first group.
            __ctrl.Add(__BuildControl__control20())
            __ctrl.Add(__BuildControl__control21())
            __ctrl.Add(__BuildControl__control22())
            __ctrl.Add(__BuildControl__control23())
            __ctrl.Add(__BuildControl__control24())
            __ctrl.Add(__BuildControl__control25())
            __ctrl.Add(__BuildControl__control26())
            __ctrl.Add(__BuildControl__control27())
            __ctrl.Add(__BuildControl__control28())
            __ctrl.Add(__BuildControl__control29())
            __ctrl.Add(__BuildControl__control30())
            __ctrl.Add(__BuildControl__control31())
            __ctrl.Add(__BuildControl__control32())
            __ctrl.Add(__BuildControl__control33())
            __ctrl.Add(__BuildControl__control34())
            __ctrl.Add(__BuildControl__control35())
            __ctrl.Add(__BuildControl__control36())
            __ctrl.Add(__BuildControl__control37())
            __ctrl.Add(__BuildControl__control38())
            __ctrl.Add(__BuildControl__control39())
            __ctrl.Add(__BuildControl__control40())
            __ctrl.Add(__BuildControl__control41())
            __ctrl.Add(__BuildControl__control42())
            __ctrl.Add(__BuildControl__control43())
            __ctrl.Add(__BuildControl__control44())
            __ctrl.Add(__BuildControl__control45())
            __ctrl.Add(__BuildControl__control46())
            __ctrl.Add(__BuildControl__control47())
            __ctrl.Add(__BuildControl__control48())
            __ctrl.Add(__BuildControl__control49())
            __ctrl.Add(__BuildControl__control50())
            __ctrl.Add(__BuildControl__control51())
            ' Last of the first group's roles. Counting control20 through control52 gives 52 − 20
            ' + 1 = 33 nodes.
            __ctrl.Add(__BuildControl__control52())
        End Sub

        ''' <summary>
        ''' First top-level group. Its Value is the bare digit 1 and its children carry the PS
        ''' prefix. The same shape repeats for group 2 with RS and for group 3 with PR.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Passwordstate Administration"
            ' Group values are bare numbers ("1", "2", "3"). Every role value starts with a
            ' two-letter prefix and a space, so a group value can never equal a role value.
            ctrl.Value = "1"
            ctrl.ImageUrl = "~/images/black-system-settings-16.png"
            ' Expanded from the start so every role shows without clicking.
            ctrl.Expanded = True
            ' With CheckChildNodes on the tree, checking this node checks all 33 roles beneath it,
            ' and unchecking it clears them.
            __BuildControl__control19(ctrl.Nodes)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3448, 7670, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' The second group's only role. Its Value is "RS " followed by the Text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Site Locations"
            ' Under the second group the prefix is "RS ".
            ctrl.Value = "RS Site Locations"
            ctrl.ImageUrl = "~/images/black-building-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11420, 148, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the second group's collection, which __BuildControl__control53 passes in, with its
        ''' one node.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control54(ByVal __ctrl As Telerik.Web.UI.RadTreeNodeCollection)
            ' The second group holds a single role.
            __ctrl.Add(__BuildControl__control55())
        End Sub

        ''' <summary>
        ''' Second top-level group, Value 2. It is built in the same order as the first: skin, Text,
        ''' Value, icon, Expanded, then children.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Remote Site Administration"
            ctrl.Value = "2"
            ctrl.ImageUrl = "~/images/black-system-settings-16.png"
            ' Expanded from the start like the other two groups, so Site Locations shows without a
            ' click.
            ctrl.Expanded = True
            __BuildControl__control54(ctrl.Nodes)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11164, 530, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Active Directory Domains"
            ' Under the third group the prefix is "PR ". This label also appears in the first
            ' group, so only the prefix tells the two values apart.
            ctrl.Value = "PR Active Directory Domains"
            ' Same icon as the first group's Active Directory Domains node. On screen, only the
            ' parent group tells the two nodes apart.
            ctrl.ImageUrl = "~/images/black-active-directory-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12006, 176, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Auditing"
            ctrl.Value = "PR Auditing"
            ctrl.ImageUrl = "~/images/black-auditing-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12236, 136, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Auditing Graphs"
            ctrl.Value = "PR Auditing Graphs"
            ctrl.ImageUrl = "~/images/black-reporting-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12426, 151, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Bad Passwords"
            ctrl.Value = "PR Bad Passwords"
            ctrl.ImageUrl = "~/images/black-bad-passwords-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12631, 151, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Password Policies"
            ' Password Policies exists only in this group. The first group has Password Generator
            ' Policies and Password Strength Policies instead, and this node reuses the
            ' strength-policies icon.
            ctrl.Value = "PR Password Policies"
            ctrl.ImageUrl = "~/images/black-strength-policies-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12836, 163, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control63() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Privileged Account Credentials"
            ctrl.Value = "PR Privileged Account Credentials"
            ctrl.ImageUrl = "~/images/black-privileged-accounts-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 13053, 191, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Reporting"
            ctrl.Value = "PR Reporting"
            ctrl.ImageUrl = "~/images/black-reporting-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 13298, 139, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Security Groups"
            ctrl.Value = "PR Security Groups"
            ctrl.ImageUrl = "~/images/black-security-groups-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 13491, 157, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "System Settings"
            ctrl.Value = "PR System Settings"
            ctrl.ImageUrl = "~/images/black-system-settings-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 13726, 157, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "User Account Management"
            ' Both the label and the Value after the prefix differ from the first group's User
            ' Accounts node: PR User Account Management against PS User Accounts.
            ctrl.Value = "PR User Account Management"
            ctrl.ImageUrl = "~/images/black-user-accounts-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 13937, 171, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Verification Policies"
            ctrl.Value = "PR Verification Policies"
            ' Shares its icon with the first group's User Account Policies node.
            ctrl.ImageUrl = "~/images/black-user-account-policies-16.png"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 14162, 175, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the third group's collection, which __BuildControl__control56 passes in. As in the
        ''' other groups, the Add order is the display order.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control57(ByVal __ctrl As Telerik.Web.UI.RadTreeNodeCollection)
            ' The third group holds 11 roles (control58 to control68).
            __ctrl.Add(__BuildControl__control58())
            __ctrl.Add(__BuildControl__control59())
            __ctrl.Add(__BuildControl__control60())
            __ctrl.Add(__BuildControl__control61())
            __ctrl.Add(__BuildControl__control62())
            __ctrl.Add(__BuildControl__control63())
            __ctrl.Add(__BuildControl__control64())
            __ctrl.Add(__BuildControl__control65())
            __ctrl.Add(__BuildControl__control66())
            __ctrl.Add(__BuildControl__control67())
            __ctrl.Add(__BuildControl__control68())
        End Sub

        ''' <summary>
        ''' Third top-level group, Value 3. With all three groups expanded the tree shows 3 + 33 + 1
        ''' + 11 = 48 rows. At a 13 px font that needs at least 48 × 13 = 624 px, more than the 364
        ''' px box, so the box scrolls.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As Telerik.Web.UI.RadTreeNode
            Dim ctrl As New Telerik.Web.UI.RadTreeNode()
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.Text = "Password Reset Portal Administration"
            ctrl.Value = "3"
            ctrl.ImageUrl = "~/images/black-system-settings-16.png"
            ctrl.Expanded = True
            __BuildControl__control57(ctrl.Nodes)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11740, 2723, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the tree's top-level collection with the three groups in turn. Each group function
        ''' builds its children before returning, so every group arrives complete.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As Telerik.Web.UI.RadTreeNodeCollection)
            ' Group order in the tree: Passwordstate Administration, Remote Site Administration,
            ' Password Reset Portal Administration.
            __ctrl.Add(__BuildControl__control18())
            __ctrl.Add(__BuildControl__control53())
            __ctrl.Add(__BuildControl__control56())
        End Sub

        ''' <summary>
        ''' Sets properties on the tree's own CollapseAnimation object in place. The tree owns the
        ''' object, and this sub does not replace it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control69(ByVal __ctrl As Telerik.Web.UI.AnimationSettings)
            ' Collapsing uses OutQuint easing over 100 ms.
            __ctrl.Type = Telerik.Web.UI.AnimationType.OutQuint
            __ctrl.Duration = 100
        End Sub

        ''' <summary>
        ''' Sets ExpandAnimation in place, the same way as the collapse settings above.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control70(ByVal __ctrl As Telerik.Web.UI.AnimationSettings)
            ' Only the duration is set, so expanding keeps the default animation type with the
            ' same 100 ms.
            __ctrl.Duration = 100
        End Sub

        ''' <summary>
        ''' Builds the roles tree. It stores the field, applies the theme skin, sets behavior and
        ''' font, fills the three groups, then sets both animations.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadTreeView1() As Telerik.Web.UI.RadTreeView
            Dim ctrl As New Telerik.Web.UI.RadTreeView()
            RadTreeView1 = ctrl
            ' The theme skin is applied first, so the explicit Skin "Metro" and the font settings
            ' below take precedence.
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadTreeView1"
            ' Skin selects the Telerik visual skin, which is separate from the ASP.NET theme skin
            ' applied just before it.
            ctrl.Skin = "Metro"
            ' Interaction with the tree does not run the page's validators.
            ctrl.CausesValidation = False
            ' A check or uncheck on a parent node cascades to all its descendants. Checking a
            ' group therefore grants or clears every role of that area in one click.
            ctrl.CheckChildNodes = True
            ' Checkboxes mark the roles. MultipleSelect False limits only the highlighted node
            ' selection, not how many boxes can be checked.
            ctrl.CheckBoxes = True
            ctrl.MultipleSelect = False
            ' Segoe UI keeps its quotes so the rendered font-family list names a font that
            ' contains a space.
            ctrl.Font.Names = New String() {"'Segoe UI'", "Tahoma", "arial", "sans-serif"}
            ' 13 px, given as a pixel Unit wrapped in a FontUnit.
            ctrl.Font.Size = New FontUnit(New Unit(13.0, UnitType.Pixel))
            ' After this call the whole tree of 3 groups and 45 roles exists, before the tree
            ' itself is added to RadAjaxPanel3.
            __BuildControl__control17(ctrl.Nodes)
            ' The animation settings are set after the nodes. Neither step reads what the other
            ' sets, so their order here has no effect.
            __BuildControl__control69(ctrl.CollapseAnimation)
            __BuildControl__control70(ctrl.ExpandAnimation)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3131, 11670, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Trailing whitespace after the tree, the last of RadAjaxPanel3's three children.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                            ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 14801, 46, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Inner AJAX panel whose children are the tree and the whitespace around it. Its 5 px top
        ''' padding adds to the 5 px top padding of the enclosing box, so the first node starts 10
        ''' px below the box's border.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxPanel3() As Telerik.Web.UI.RadAjaxPanel
            Dim ctrl As New Telerik.Web.UI.RadAjaxPanel()
            RadAjaxPanel3 = ctrl
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadAjaxPanel3"
            ' The style attribute is copied as written onto the panel's rendered element.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "padding-top: 5px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control16())
            ' The tree sits in its own AJAX panel, nested inside MainPanel and inside the 320 by
            ' 364 px scrolling div opened in the literal before this panel.
            parser.AddParsedSubObject(__BuildControlRadTreeView1())
            parser.AddParsedSubObject(__BuildControl__control71())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2976, 11894, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Closes the tree box, the roles row and the nested tables. It then adds a divider row
        ''' with a 5 px bottom margin and opens the right-aligned cell that holds Save and Cancel.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                    </div>" & vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr><td><div class=""line"" style=""margin-bottom: 5px !important;""></div></td></tr>" & vbCrLf & "                <tr><td align=""right"" style=""padding-right: 3px;"">" & vbCrLf & "                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 14870, 375, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Caption for SaveButton. LinkButton renders its child controls as the link's content, so
        ''' the caption comes from this literal and not from Text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control73() As LiteralControl
            Dim ctrl As New LiteralControl("Save")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 15311, 4, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the Save link, which posts back when clicked. Since SupportAutoEvents is False, a
        ''' Click handler runs only if it is attached with Handles or AddHandler.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSaveButton() As LinkButton
            Dim ctrl As New LinkButton()
            SaveButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SaveButton"
            ' CancelButton uses the same CSS class, so the two links look alike.
            ctrl.CssClass = "stLink2"
            ' CausesValidation keeps its default of True, so Save runs the page's validators,
            ' unlike Cancel.
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control73())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 15245, 87, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' In the browser the newline and spaces between the two links collapse to one space, which
        ''' is the gap between Save and Cancel.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 15332, 22, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Caption for CancelButton, supplied as a child literal in the same way as Save.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As LiteralControl
            Dim ctrl As New LiteralControl("Cancel")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 15447, 6, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the Cancel link, placed after Save in the same right-aligned cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlCancelButton() As LinkButton
            Dim ctrl As New LinkButton()
            CancelButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CancelButton"
            ctrl.CssClass = "stLink2"
            ' Cancel skips validation, so it still posts back when validators would fail.
            ctrl.CausesValidation = False
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control75())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 15354, 116, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Last child of MainPanel. It closes the button cell, the tables, paddingContainer and
        ''' innerPageContainer, so all visible page content from the heading to the buttons lies
        ''' inside MainPanel.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control76() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                </td></tr>" & vbCrLf & "                </table>" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "        </div>" & vbCrLf & "            </div>" & vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 15470, 160, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Outer AJAX panel around the visible content. In render order it holds the heading, the
        ''' labels, RadAjaxPanel3 with the tree, and both buttons.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
            Dim ctrl As New Telerik.Web.UI.RadAjaxPanel()
            MainPanel = ctrl
            ' The theme skin is applied before Width, Height and CssClass, so those three values
            ' override it.
            DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
            ctrl.ID = "MainPanel"
            ' Fills 100% of its container in both width and height.
            ctrl.Width = New Unit(100.0, UnitType.Percentage)
            ctrl.Height = New Unit(100.0, UnitType.Percentage)
            ' mainPanel is only a CSS class name. The percentage sizes above render as inline
            ' style and take precedence over class rules of the same property.
            ctrl.CssClass = "mainPanel"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control10())
            parser.AddParsedSubObject(__BuildControlImage2())
            parser.AddParsedSubObject(__BuildControl__control11())
            parser.AddParsedSubObject(__BuildControlOwnRecordLabel())
            parser.AddParsedSubObject(__BuildControl__control12())
            parser.AddParsedSubObject(__BuildControlLabel5())
            parser.AddParsedSubObject(__BuildControl__control13())
            parser.AddParsedSubObject(__BuildControlUserSGLabel())
            parser.AddParsedSubObject(__BuildControl__control14())
            parser.AddParsedSubObject(__BuildControlLabel2())
            parser.AddParsedSubObject(__BuildControl__control15())
            parser.AddParsedSubObject(__BuildControlRadAjaxPanel3())
            parser.AddParsedSubObject(__BuildControl__control72())
            ' Save and Cancel are inside MainPanel, so their clicks go through the AJAX panel as
            ' partial postbacks instead of full page reloads.
            parser.AddParsedSubObject(__BuildControlSaveButton())
            parser.AddParsedSubObject(__BuildControl__control74())
            parser.AddParsedSubObject(__BuildControlCancelButton())
            parser.AddParsedSubObject(__BuildControl__control76())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1024, 14629, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Closes outerPageContainer and writes an HTML comment that reaches the browser. The
        ''' TextBoxes the comment announces render nothing while they are invisible.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "         <!-- Beginning Hidden Fields -->" & vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 15653, 69, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' First of three invisible TextBoxes. They sit directly in form1, after MainPanel and
        ''' outside both AJAX panels.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUserID() As TextBox
            Dim ctrl As New TextBox()
            UserID = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "UserID"
            ' With Visible False this TextBox is not rendered to HTML, so the browser neither sees
            ' nor posts its value. Because the control is invisible, its Text is kept across
            ' postbacks in view state, which this page always encrypts.
            ctrl.Visible = False
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 15722, 70, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control78() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 15792, 10, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Second invisible TextBox, built the same way as UserID.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlFirstName() As TextBox
            Dim ctrl As New TextBox()
            FirstName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "FirstName"
            ' Held the same way as UserID: not rendered, kept in encrypted view state.
            ctrl.Visible = False
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 15802, 73, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control79() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 15875, 10, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Third invisible TextBox, built the same way as UserID.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSurname() As TextBox
            Dim ctrl As New TextBox()
            Surname = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Surname"
            ' Held the same way as UserID: not rendered, kept in encrypted view state.
            ctrl.Visible = False
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 15885, 71, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control80() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "    <!-- End Hidden Fields -->" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 15956, 38, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' The page's single server form, and every postback control here sits inside it. A
        ''' LinkButton outside a server form fails when the page renders, and a ScriptManager
        ''' outside one fails during initialization.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control8())
            ' Both AJAX panels need a script manager on the page, and it is added to the form
            ' ahead of them.
            parser.AddParsedSubObject(__BuildControlRadScriptManager1())
            parser.AddParsedSubObject(__BuildControl__control9())
            parser.AddParsedSubObject(__BuildControlMainPanel())
            ' Added after MainPanel and before UserID, so the three TextBoxes are children of the
            ' form but of no container div.
            parser.AddParsedSubObject(__BuildControl__control77())
            parser.AddParsedSubObject(__BuildControlUserID())
            parser.AddParsedSubObject(__BuildControl__control78())
            parser.AddParsedSubObject(__BuildControlFirstName())
            parser.AddParsedSubObject(__BuildControl__control79())
            parser.AddParsedSubObject(__BuildControlSurname())
            parser.AddParsedSubObject(__BuildControl__control80())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 789, 15212, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Closes body and html, matching the openings from __BuildControl__control7 and
        ''' __BuildControl__control2.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control81() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 16001, 20, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the whole page into the instance that FrameworkInitialize passes in. Nesting runs
        ''' from form1 to MainPanel to RadAjaxPanel3 to RadTreeView1, and from the tree to its
        ''' groups and their roles.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As admin_securityadmins_edit_aspx)
            ' Set before any child is added. View state is encrypted whatever the controls ask
            ' for, which covers the invisible UserID, FirstName and Surname values.
            __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
            ' Culture is set before the controls are built, so anything culture-dependent created
            ' below uses it.
            InitializeCulture()
            ' The page itself is a container too, so the five top-level pieces go in through its
            ' IParserAccessor.
            Dim parser As IParserAccessor = __ctrl
            ' The five top-level pieces render in this order: doctype and opening html tag, head,
            ' opening body tag, form, closing tags.
            parser.AddParsedSubObject(__BuildControl__control2())
            parser.AddParsedSubObject(__BuildControlHead1())
            parser.AddParsedSubObject(__BuildControl__control7())
            parser.AddParsedSubObject(__BuildControlform1())
            parser.AddParsedSubObject(__BuildControl__control81())
        End Sub

        ''' <summary>
        ''' The framework calls this early in request processing, before the Init events. The base
        ''' call comes first, then the tree is built, so Init code in the base class finds every
        ''' field, such as RadTreeView1, already assigned.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' After this call every named field refers to a live control in the tree.
            __BuildControlTree(Me)
            ' Registered on every request, using the list built once in the constructor.
            AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation for form, query string and cookie values. Each value is
            ' checked when it is first read, and input that looks like markup raises
            ' HttpRequestValidationException at that point.
            Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Overrides the page's type hash with a constant. The framework uses this value when
        ''' checking that posted view state belongs to this page type. If the constant changed, view
        ''' state from pages already served would fail that check.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1042455855
        End Function

        ''' <summary>
        ''' Only forwards to the base. The full page life cycle, including the FrameworkInitialize
        ''' call above, runs inside MyBase.ProcessRequest.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
