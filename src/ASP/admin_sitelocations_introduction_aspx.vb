' Builds and serves the introduction page for the remote site administration area. The page is a
' fixed HTML document with two parts: a head holding a stylesheet, scripts, a title, a literal
' slot and a script code block, and a form holding Telerik style, script and ajax managers plus an
' ajax panel with descriptive text and a trial-request link. The framework calls
' FrameworkInitialize, which points the page at a shared string resource and then runs
' __BuildControlTree. That method calls the per-control builder functions and appends each result
' to its parent, so the order of the AddParsedSubObject calls is the order of the rendered output.
' Shared fields are filled by the first constructor and reused by later instances, and every
' builder reports its control to an optional tracing helper found by reflection, whose calls do
' nothing when the helper is absent.
Imports System.Reflection
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Partial Public Class admin_sitelocations_introduction_aspx
        Inherits Global.admin_sitelocations_introduction
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Guards the one-time setup in the constructor, so the resource read and the dependency
        ''' list are built once and then reused by every later instance of the page.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's string resource. FrameworkInitialize passes it to
        ''' SetStringResourcePointer, and __RenderRadCodeBlock1 later writes part of its script from
        ''' it.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the markup file and its code file, built once in the constructor and
        ''' attached to each instance in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object
        ''' <summary>
        ''' These three fields are resolved once, when the shared fields are initialised. Each one
        ''' is Nothing when the helper type or method cannot be found, and that turns the matching
        ''' wrapper method into a no-op.
        ''' </summary>
        Private Shared __PageInspector_SetTraceDataMethod As MethodInfo = __PageInspector_LoadHelper("SetTraceData")
        Private Shared __PageInspector_BeginRenderTracingMethod As MethodInfo = __PageInspector_LoadHelper("BeginRenderTracing")
        Private Shared __PageInspector_EndRenderTracingMethod As MethodInfo = __PageInspector_LoadHelper("EndRenderTracing")

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' The path the page answers to. It matches the first entry in the dependency list
            ' built below.
            Me.AppRelativeVirtualPath = "~/admin/sitelocations/introduction.aspx"
            If Not __initialized Then
                ' Read only on the first construction. Later instances skip this block and reuse
                ' the value already stored in the shared field.
                __stringResource = Me.ReadStringResource()
                ' Dim dependencies(1) declares two elements, indices 0 and 1, one for each file
                ' listed below.
                Dim dependencies(1) As String
                dependencies(0) = "~/admin/sitelocations/introduction.aspx"
                dependencies(1) = "~/admin/sitelocations/introduction.aspx.vb"
                ' The wrapped form is what AddWrappedFileDependencies expects in
                ' FrameworkInitialize, so both steps must use this same shared value.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' Set only after both shared fields are filled, so a later constructor never sees
                ' the flag without the data it guards.
                __initialized = True
            End If
            ' ScriptTimeout is measured in seconds, so 30000000 allows about 347 days (30000000 /
            ' 86400) before the request is stopped.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False stops the framework from wiring Page_Load-style handlers by name. Any
        ''' handler in the base class therefore has to be attached explicitly, for example with
        ''' Handles.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlDocumentStart() As LiteralControl
            ' Opening literal with the doctype and the html start tag. __BuildControlTree adds it
            ' first, so it renders ahead of the head element.
            Dim ctrl As New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
            ' Reports the literal to the tracing helper. The array is passed unchanged as the
            ' helper method's argument list, so its shape has to match what that method accepts.
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 217, 68, True})
            Return ctrl
        End Function

        Private Shared Function __PageInspector_LoadHelper(ByVal helperName As String) As MethodInfo
            ' Finds the helper type by its assembly-qualified name. With throwOnError False,
            ' Type.GetType returns Nothing instead of throwing when the assembly or the type is
            ' missing, and the second False keeps the name match case-sensitive.
            Dim helperType As Type = Type.GetType("Microsoft.WebTools.BrowserLink.Runtime.WebForms.TraceHelpers, Microsoft.WebTools.BrowserLink.Tracing, Version=16.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", False, False)
            If helperType IsNot Nothing Then
                ' GetMethod returns Nothing when no public method has this name, and the wrapper
                ' then skips the call.
                Return helperType.GetMethod(helperName)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Invoke with Nothing as the target calls a shared method. The Object array becomes that
        ''' method's arguments, element by element.
        ''' </summary>
        Private Sub __PageInspector_SetTraceData(ByVal parameters As Object())
            If __PageInspector_SetTraceDataMethod IsNot Nothing Then
                __PageInspector_SetTraceDataMethod.Invoke(Nothing, parameters)
            End If
        End Sub

        ''' <summary>
        ''' The Begin and End wrappers bracket each write in __RenderRadCodeBlock1 so the helper can
        ''' tie that output to the writer. They follow the same rule of doing nothing when the
        ''' method is Nothing.
        ''' </summary>
        Private Sub __PageInspector_BeginRenderTracing(ByVal parameters As Object())
            If __PageInspector_BeginRenderTracingMethod IsNot Nothing Then
                __PageInspector_BeginRenderTracingMethod.Invoke(Nothing, parameters)
            End If
        End Sub

        Private Sub __PageInspector_EndRenderTracing(ByVal parameters As Object())
            If __PageInspector_EndRenderTracingMethod IsNot Nothing Then
                __PageInspector_EndRenderTracingMethod.Invoke(Nothing, parameters)
            End If
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlStylesheetLink() As HtmlLink
            Dim ctrl As New HtmlLink()
            ' The "~" prefix is resolved against the application root when the head renders. The
            ' script paths below are written as site-root paths and get no such resolution.
            ctrl.Href = "~/App_Themes/stylesheet-8000.css"
            ' HtmlLink exposes Href but not rel or type, so both go through IAttributeAccessor and
            ' render as plain attributes.
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 325, 81, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptIncludes() As LiteralControl
            ' The script tags are plain text inside the literal, so their src values are sent
            ' exactly as written. Browsers run them in document order, so jQuery loads before the
            ' second library.
            Dim ctrl As New LiteralControl(vbCrLf &
                "    <script type=""text/javascript"" src=""/App_JScript/jquery-3.4.1.min.js""></script>" & vbCrLf &
                "    <script type=""text/javascript"" src=""/App_JScript/cs_library-8806.min.js""></script>" & vbCrLf &
                "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 406, 179, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTitle() As HtmlTitle
            ' Empty title element; nothing in this class gives it text.
            Dim ctrl As New HtmlTitle()
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 585, 15, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As WebControls.Literal
            Dim ctrl As New WebControls.Literal()
            ' Storing the control in litHead, a field inherited from the base page, lets the base
            ' page set its content before rendering.
            litHead = ctrl
            ctrl.ID = "litHead"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 606, 43, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlStyles() As LiteralControl
            ' Page-local CSS sent verbatim. The .rd* rules restyle dock elements and hide their
            ' left, right and bottom parts, and the numbered style classes set fixed widths and
            ' heights.
            Dim ctrl As New LiteralControl(vbCrLf &
                "    <style type=""text/css"">" & vbCrLf &
                "        .rdContent:hover {" & vbCrLf &
                "            background-color: #f0f8ff;" & vbCrLf &
                "            cursor: pointer;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .rdLeft, .rdRight, .rdBottom {" & vbCrLf &
                "            display: none !important;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .RadDock {" & vbCrLf &
                "            border: 1px solid #b7d2e6;" & vbCrLf &
                "            border-top: 0px;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .rdTitleBar {" & vbCrLf &
                "            display: block;" & vbCrLf &
                "            padding-left: 10px;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .style3 {" & vbCrLf &
                "            width: 111px;" & vbCrLf &
                "            height: 10px;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .style4 {" & vbCrLf &
                "            width: 570px;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .style5 {" & vbCrLf &
                "            width: 5px;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .style7 {" & vbCrLf &
                "            text-align: left;" & vbCrLf &
                "            width: 12px;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .style8 {" & vbCrLf &
                "            text-align: left;" & vbCrLf &
                "            width: 10px;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .style9 {" & vbCrLf &
                "            width: 179px;" & vbCrLf &
                "            height: 10px;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .style10 {" & vbCrLf &
                "            width: 179px;" & vbCrLf &
                "            height: 10px;" & vbCrLf &
                "            font-weight: bold;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .style12 {" & vbCrLf &
                "            text-align: left;" & vbCrLf &
                "            width: 12px;" & vbCrLf &
                "            height: 10px;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .style13 {" & vbCrLf &
                "            height: 10px;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .style14 {" & vbCrLf &
                "            width: 179px;" & vbCrLf &
                "            height: 10px;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .style15 {" & vbCrLf &
                "            width: 100%;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .style16 {" & vbCrLf &
                "            width: 108%;" & vbCrLf &
                "            vertical-align: top;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .style17 {" & vbCrLf &
                "            width: 355px;" & vbCrLf &
                "        }" & vbCrLf &
                "    </style>" & vbCrLf &
                "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 649, 1512, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadCodeBlock1() As Telerik.Web.UI.RadCodeBlock
            Dim ctrl As New Telerik.Web.UI.RadCodeBlock()
            RadCodeBlock1 = ctrl
            ctrl.ID = "RadCodeBlock1"
            ' The code block has no child controls. It renders through __RenderRadCodeBlock1
            ' instead, so its script is produced at render time and can include a session value.
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderRadCodeBlock1))
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2161, 1113, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Writes one script block in three parts: the fixed opening of RequestPasswordResetTrial,
        ''' then the session value, then 889 bytes of the string resource starting at offset 0. The
        ''' three writes must stay in this order, because the session value sits inside a quoted
        ''' string that the first part opens.
        ''' </summary>
        Private Sub __RenderRadCodeBlock1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/sitelocations/introduction.aspx", 2217, 121, True})
            __w.Write(vbCrLf & "        <script type=""text/javascript"">" & vbCrLf & "        function RequestPasswordResetTrial() {" & vbCrLf & "              var FIPSMode = '")
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/sitelocations/introduction.aspx", 2338, 24, False})
            ' Written through HtmlTextWriter.Write(Object). A missing session key gives Nothing,
            ' which writes no characters and leaves the quoted script value empty.
            __w.Write(Me.Session("FIPSMode"))
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/sitelocations/introduction.aspx", 2362, 889, True})
            ' This depends on SetStringResourcePointer having already run in FrameworkInitialize.
            ' Offset 0 and length 889 select the part of the resource that completes the script.
            Me.WriteUTF8ResourceString(__w, 0, 889, True)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            ' HtmlHead("head") sets the tag name to render, and assigning it to Head1 gives the
            ' base page a reference to the head.
            Dim ctrl As New HtmlHead("head")
            Head1 = ctrl
            ctrl.ID = "Head1"
            Dim link As HtmlLink = Me.__BuildControlStylesheetLink()
            Dim scripts As LiteralControl
            Dim title As HtmlTitle
            Dim headLiteral As WebControls.Literal
            Dim styles As LiteralControl
            Dim codeBlock As Telerik.Web.UI.RadCodeBlock
            ' Children are added in the order they render: link, scripts, title, litHead, styles,
            ' then the code block. As a result the page's own script function comes after the two
            ' library includes.
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(link)
            scripts = Me.__BuildControlScriptIncludes()
            parser.AddParsedSubObject(scripts)
            title = Me.__BuildControlTitle()
            parser.AddParsedSubObject(title)
            headLiteral = Me.__BuildControllitHead()
            parser.AddParsedSubObject(headLiteral)
            styles = Me.__BuildControlStyles()
            parser.AddParsedSubObject(styles)
            codeBlock = Me.__BuildControlRadCodeBlock1()
            parser.AddParsedSubObject(codeBlock)
            ' Reported only after all six children are attached, so the head is traced as a whole.
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 285, 2998, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBodyStart() As LiteralControl
            ' Opens the body. The form built by __BuildControlform1 follows it, and
            ' __BuildControlDocumentEnd closes the body.
            Dim ctrl As New LiteralControl(vbCrLf & "<body>" & vbCrLf)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3283, 10, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpacerBeforeStyleSheetManager() As LiteralControl
            ' Whitespace-only literals such as this one keep the line breaks and indentation of
            ' the markup between server controls.
            Dim ctrl As New LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3325, 10, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadStyleSheetManager1() As Telerik.Web.UI.RadStyleSheetManager
            ' The field assignment gives the base page access to the manager. No other properties
            ' are set on it here.
            Dim ctrl As New Telerik.Web.UI.RadStyleSheetManager()
            RadStyleSheetManager1 = ctrl
            ctrl.ID = "RadStyleSheetManager1"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3335, 103, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpacerBeforeScriptManager() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3438, 10, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
            Dim ctrl As New Telerik.Web.UI.RadScriptManager()
            RadScriptManager1 = ctrl
            ctrl.ID = "RadScriptManager1"
            ' AsyncPostBackTimeout is measured in seconds, so 3600 lets a partial postback run for
            ' one hour.
            ctrl.AsyncPostBackTimeout = 3600
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3448, 119, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpacerBeforeAjaxManager() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3567, 10, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
            Dim ctrl As New Telerik.Web.UI.RadAjaxManager()
            RadAjaxManager1 = ctrl
            ' ApplyStyleSheetSkin applies the page's stylesheet theme for this control type before
            ' the other settings. Properties set after this call therefore take priority over the
            ' skin.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadAjaxManager1"
            ' Set through IAttributeAccessor rather than a typed property, so the value is passed
            ' as the string "3600".
            CType(ctrl, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3577, 180, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlContainerStart() As LiteralControl
            ' Opens outerPageContainer. The literal from __BuildControlContainerEnd closes it, so
            ' these two have to stay paired around the panel.
            Dim ctrl As New LiteralControl(vbCrLf & "        <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "            ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3757, 80, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlPanelHeader() As LiteralControl
            ' Opens innerPageContainer, paddingContainer and a title div. The description literal
            ' closes the title div, and the panel footer closes the other two, so the tags stay
            ' balanced only across all three literals.
            Dim ctrl As New LiteralControl(vbCrLf &
                "                <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf &
                "                    <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf &
                "                        <div class=""title"">" & vbCrLf &
                "                            ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3937, 250, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImage1() As WebControls.Image
            Dim ctrl As New WebControls.Image()
            Image1 = ctrl
            ' Same skin order as the ajax manager: the theme is applied first, then ImageUrl and
            ' ImageAlign override it.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image1"
            ' The "~" path is resolved against the application root when the image renders.
            ctrl.ImageUrl = "~/images/black-system-settings-16.png"
            ctrl.ImageAlign = WebControls.ImageAlign.Baseline
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4187, 111, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDescription() As LiteralControl
            ' Ends the title div, gives the module text and a two-column table, and then opens a
            ' right-aligned div for the trial link. The panel footer closes that div. The img src
            ' inside this literal is a raw site-root path with no "~" resolution.
            Dim ctrl As New LiteralControl("&nbsp;Remote Site Administration Module" & vbCrLf &
                "                        </div>" & vbCrLf &
                "                        <div class=""line"" style=""width: 325px;""></div>" & vbCrLf &
                "                        <div style=""padding-bottom: 10px; width: 850px;"">" & vbCrLf &
                "                            Welcome to the 'Remote Site Administration' area of Passwordstate. <br /><br />" & vbCrLf &
                "                            " & vbCrLf &
                "                            The Remote Site Administration module allows you to manage account credentials on sites (networks) that are not part of your standard internal network, and are either separated via the Internet, or a firewalled environment.<br /><br />" & vbCrLf &
                "                            " & vbCrLf &
                "                            <table style=""border: 0px; padding: 0px;"">" & vbCrLf &
                "                                <tr>" & vbCrLf &
                "                                    <td style=""vertical-align: top; width: 460px;"">" & vbCrLf &
                vbCrLf &
                "                                        Once licensed to use this module, an Agent can be deployed to each of your remote sites, allowing communication back to your Passwordstate instance securely over one single port. <br /><br />" & vbCrLf &
                "                                        Below are some of the features available with the Remote Site Administration module.<br /><br />" & vbCrLf &
                "                                        " & vbCrLf &
                "                                        <ul style=""padding-bottom: 10px;"">  " & vbCrLf &
                "                                        <li>Discovery of accounts in Active Directory, Windows Desktop and Servers, Linux, databases and network devices</li>" & vbCrLf &
                "                                        <li>Password Resets for many different account types</li>" & vbCrLf &
                "                                        <li>Account Heartbeat Status for many different account types</li>" & vbCrLf &
                "                                        <li>Free Licenses for ""Clients' to login and view their own password credentials</li>" & vbCrLf &
                "                                        <li>Process for identifying which passwords need resetting after one of your technicians leaves your company</li>" & vbCrLf &
                "                                        <li>In-Transit encryption of data between the Agent and Passwordstate API</li>" & vbCrLf &
                "                                    </ul>" & vbCrLf &
                vbCrLf &
                "                                    The screenshot to the right also shows a basic network diagram of how connectivity works." & vbCrLf &
                "                                    <br /><br />" & vbCrLf &
                "                                    To request a trial of this feature, please click on the 'Request Trial' button below. Once you have your license keys, add them on the Licensing screen to unlock this feature.<br />" & vbCrLf &
                vbCrLf &
                "                                    </td>" & vbCrLf &
                "                                    <td style=""width: 30px;"">&nbsp;</td>" & vbCrLf &
                "                                    <td style=""vertical-align: top;"">" & vbCrLf &
                "                                         <img src=""/images/remotesite.png"" />" & vbCrLf &
                "                                    </td>" & vbCrLf &
                "                                </tr>" & vbCrLf &
                "                            </table>" & vbCrLf &
                "                        </div>" & vbCrLf &
                "                       <div class=""line"" style=""width: 850px;""></div>" & vbCrLf &
                "                        <div style=""width: 850px; text-align: right; padding-top: 10px;"">" & vbCrLf &
                "                            ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4298, 3162, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTrialCaption() As LiteralControl
            ' Added as the link's only child, so this text becomes the visible caption.
            Dim ctrl As New LiteralControl("Request Trial")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7600, 13, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTrialButton() As WebControls.LinkButton
            Dim ctrl As New WebControls.LinkButton()
            TrialButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TrialButton"
            ' The class stLink2 is not defined in the page-local style block, so it has to come
            ' from the linked stylesheet or the theme.
            ctrl.CssClass = "stLink2"
            ' Sets location.href to whatever RequestPasswordResetTrial returns, and then returns
            ' false. The false return cancels the postback the LinkButton would otherwise make, so
            ' no server click event runs.
            ctrl.OnClientClick = "location.href=RequestPasswordResetTrial(); return false;"
            Dim caption As LiteralControl = Me.__BuildControlTrialCaption()
            Dim parser As IParserAccessor = ctrl
            ' The caption is attached after the link's properties are set, and it renders as the
            ' content of the anchor.
            parser.AddParsedSubObject(caption)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7460, 170, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlPanelFooter() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf &
                "                        </div>" & vbCrLf &
                vbCrLf &
                "                    </div>" & vbCrLf &
                "                </div>" & vbCrLf &
                "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7630, 96, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
            Dim ctrl As New Telerik.Web.UI.RadAjaxPanel()
            ' MainPanel gives the base page access to the ajax panel, which wraps all of the
            ' visible page content.
            MainPanel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MainPanel"
            Dim header As LiteralControl
            Dim icon As WebControls.Image
            Dim body As LiteralControl
            Dim trial As WebControls.LinkButton
            Dim footer As LiteralControl
            Dim parser As IParserAccessor
            ' Both dimensions are 100 percent of the containing element. They are created as Unit
            ' values because the properties are typed as Unit, not as strings.
            ctrl.Width = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
            ctrl.Height = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
            ctrl.CssClass = "mainPanel"
            header = Me.__BuildControlPanelHeader()
            parser = ctrl
            ' Children are added in render order: header, icon, description, trial link, footer.
            ' Reordering them would break the tag pairing across the header, description and
            ' footer literals.
            parser.AddParsedSubObject(header)
            icon = Me.__BuildControlImage1()
            parser.AddParsedSubObject(icon)
            body = Me.__BuildControlDescription()
            parser.AddParsedSubObject(body)
            trial = Me.__BuildControlTrialButton()
            parser.AddParsedSubObject(trial)
            footer = Me.__BuildControlPanelFooter()
            parser.AddParsedSubObject(footer)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3837, 3912, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlContainerEnd() As LiteralControl
            ' Closes the div opened by __BuildControlContainerStart, after the panel has rendered.
            Dim ctrl As New LiteralControl(vbCrLf & "            " & vbCrLf & "            " & vbCrLf & "        </div>" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7749, 50, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            Dim lead As LiteralControl = Me.__BuildControlSpacerBeforeStyleSheetManager()
            Dim styleSheetManager As Telerik.Web.UI.RadStyleSheetManager
            Dim spacer1 As LiteralControl
            Dim scriptManager As Telerik.Web.UI.RadScriptManager
            Dim spacer2 As LiteralControl
            Dim ajaxManager As Telerik.Web.UI.RadAjaxManager
            Dim containerStart As LiteralControl
            Dim panel As Telerik.Web.UI.RadAjaxPanel
            Dim containerEnd As LiteralControl
            Dim parser As IParserAccessor = ctrl
            ' The form's children go in this order: style sheet manager, script manager, ajax
            ' manager, then the outer container with the panel. The three managers thus come
            ' before the content they serve, and the whitespace literals between them keep the
            ' markup's formatting.
            parser.AddParsedSubObject(lead)
            styleSheetManager = Me.__BuildControlRadStyleSheetManager1()
            parser.AddParsedSubObject(styleSheetManager)
            spacer1 = Me.__BuildControlSpacerBeforeScriptManager()
            parser.AddParsedSubObject(spacer1)
            scriptManager = Me.__BuildControlRadScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            spacer2 = Me.__BuildControlSpacerBeforeAjaxManager()
            parser.AddParsedSubObject(spacer2)
            ajaxManager = Me.__BuildControlRadAjaxManager1()
            parser.AddParsedSubObject(ajaxManager)
            containerStart = Me.__BuildControlContainerStart()
            parser.AddParsedSubObject(containerStart)
            panel = Me.__BuildControlMainPanel()
            parser.AddParsedSubObject(panel)
            containerEnd = Me.__BuildControlContainerEnd()
            parser.AddParsedSubObject(containerEnd)
            ' The form is traced only after all its children are attached.
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3293, 4513, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDocumentEnd() As LiteralControl
            ' Closes the body and html elements opened by the first literal and by
            ' __BuildControlBodyStart.
            Dim ctrl As New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7806, 18, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As admin_sitelocations_introduction_aspx)
            ' Set before any control is built, so the page always encrypts its view state whatever
            ' the individual controls request.
            __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
            ' Runs before any builder, so a culture set by the base class is already in place when
            ' the controls are created.
            Me.InitializeCulture()
            Dim docStart As LiteralControl = Me.__BuildControlDocumentStart()
            Dim head As HtmlHead
            Dim bodyStart As LiteralControl
            Dim form As HtmlForm
            Dim docEnd As LiteralControl
            ' __ctrl is the page itself, because FrameworkInitialize passes Me. Its children are
            ' the document start, head, body start, form and document end, in that order.
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(docStart)
            head = Me.__BuildControlHead1()
            parser.AddParsedSubObject(head)
            bodyStart = Me.__BuildControlBodyStart()
            parser.AddParsedSubObject(bodyStart)
            form = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            docEnd = Me.__BuildControlDocumentEnd()
            parser.AddParsedSubObject(docEnd)
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base initialisation runs first. The resource pointer has to be set before
            ' anything renders, because the code block writes from that resource.
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            ' Builds the whole control tree once per request-handling instance, during
            ' initialisation and before any postback data is processed.
            Me.__BuildControlTree(Me)
            ' Attaches the shared dependency list built by the first constructor. The same wrapped
            ' object is reused for every instance.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' ValidateInput turns on request validation for the form, query string and cookie
            ' collections. The check takes place when those collections are first read, not at
            ' this call.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Returns a fixed value, so every instance of this page type reports the same hash
            ' code.
            Return -561713030
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            ' Passes the context straight to the base class, which runs the full page life cycle,
            ' including FrameworkInitialize.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
