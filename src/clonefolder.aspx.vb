' Builds the server control tree and head script for a page that clones a folder. The page asks
' for a site, a new top-level folder name and description, which nested items to clone and which
' permissions to apply, and offers Save, Save & Clone Again and Cancel links. FrameworkInitialize
' is the entry point: it points the page at a shared string resource, then __BuildControlTree
' assembles head, body and form, with one builder per control adding its children in markup order.
' Builders store each named control in a page field so page code can read and change it once the
' tree exists. Most builders report their control to an optional tracing helper found by
' reflection; when that helper is absent, the reports do nothing.
Imports System.Reflection
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Inherits the page's code-behind type, whose fields (litHead, FolderName, SaveButton and the
    ''' rest) the builders below assign. Code in that type can use those fields only after
    ''' FrameworkInitialize has built the tree.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class passwords_shared_clonefolder_aspx
        Inherits Global.passwords_shared_clonefolder

        ''' <summary>
        ''' Shared by all instances. The first constructor sets it so that the string resource and
        ''' the file dependency list are read only once; later instances reuse both shared fields.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Raw text block read by ReadStringResource. FrameworkInitialize hands it to
        ''' SetStringResourcePointer, and the head script's render method writes two consecutive
        ''' slices of it.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the two dependency paths built in the constructor. FrameworkInitialize
        ''' adds it to each instance, which ties the page to both files.
        ''' </summary>
        Private Shared __fileDependencies As Object
        ''' <summary>
        ''' The three tracing methods are looked up once, when the type is first used. Each stays
        ''' Nothing if the helper type or method cannot be found, and that turns the matching
        ''' wrapper below into a no-op.
        ''' </summary>
        Private Shared __PageInspector_SetTraceDataMethod As MethodInfo = __PageInspector_LoadHelper("SetTraceData")
        Private Shared __PageInspector_BeginRenderTracingMethod As MethodInfo = __PageInspector_LoadHelper("BeginRenderTracing")
        Private Shared __PageInspector_EndRenderTracingMethod As MethodInfo = __PageInspector_LoadHelper("EndRenderTracing")

        ''' <summary>
        ''' Runs for each page instance. The virtual path and script timeout are set on every
        ''' instance, while the resource and dependency setup runs only while the shared flag is
        ''' still False.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/passwords/shared/clonefolder.aspx"
            If Not __initialized Then
                ' Loads the resource block that __RenderRadCodeBlock1 later reads by offset and
                ' length.
                __stringResource = Me.ReadStringResource()
                ' New String(1) creates an array with upper bound 1, which gives two slots: one
                ' for the markup file and one for its code file.
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/passwords/shared/clonefolder.aspx"
                dependencies(1) = "~/passwords/shared/clonefolder.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' The flag is set last, only after both shared fields have been filled.
                __initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30000000 allows about 347 days (30000000 / 86400)
            ' before the runtime ends the request.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means handlers named by convention, such as Page_Load, are not wired up
        ''' automatically, so the page's handlers have to be attached some other way.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Literal that opens the document with the doctype and the html element. The trace data
        ''' marks it as literal text (True) at offset 212 with length 68. Since 212 + 68 = 280, it
        ''' ends where Head1's span begins.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 212, 68, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Resolves a public method on the tracing helper type by name. Type.GetType is called with
        ''' throwOnError False, so a missing assembly yields Nothing rather than an exception.
        ''' GetMethod likewise returns Nothing when no public method has that name. The result fills
        ''' the three shared MethodInfo fields.
        ''' </summary>
        Private Shared Function __PageInspector_LoadHelper(helperName As String) As MethodInfo
            Dim helperType As Type = Type.GetType("Microsoft.VisualStudio.Web.PageInspector.Runtime.WebForms.TraceHelpers, Microsoft.VisualStudio.Web.PageInspector.Tracing, Version=15.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", False, False)
            If helperType IsNot Nothing Then
                Return helperType.GetMethod(helperName)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Forwards a control and its markup position to the helper as a static call, because
        ''' Invoke gets a Nothing target. The array is passed unchanged, so its order must match the
        ''' helper's parameters: control, a second slot left Nothing, offset, length, and a flag
        ''' that is True for literal text.
        ''' </summary>
        Private Sub __PageInspector_SetTraceData(parameters As Object())
            If __PageInspector_SetTraceDataMethod IsNot Nothing Then
                __PageInspector_SetTraceDataMethod.Invoke(Nothing, parameters)
            End If
        End Sub

        ''' <summary>
        ''' Called before each chunk that __RenderRadCodeBlock1 writes, with the writer, page path,
        ''' offset, length and literal flag. Each call is paired with
        ''' __PageInspector_EndRenderTracing after the write.
        ''' </summary>
        Private Sub __PageInspector_BeginRenderTracing(parameters As Object())
            If __PageInspector_BeginRenderTracingMethod IsNot Nothing Then
                __PageInspector_BeginRenderTracingMethod.Invoke(Nothing, parameters)
            End If
        End Sub

        ''' <summary>
        ''' Closes the span opened by the preceding begin call and receives only the writer. Like
        ''' the other two wrappers, it does nothing when no helper was found.
        ''' </summary>
        Private Sub __PageInspector_EndRenderTracing(parameters As Object())
            If __PageInspector_EndRenderTracingMethod IsNot Nothing Then
                __PageInspector_EndRenderTracingMethod.Invoke(Nothing, parameters)
            End If
        End Sub

        ''' <summary>
        ''' Stylesheet link for the head. HtmlLink resolves the leading ~ in the href against the
        ''' application root at render time. The rel and type values go in through
        ''' IAttributeAccessor because they are plain attributes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "~/App_Themes/stylesheet-8000.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 316, 81, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Two script tags with root-relative src paths. Unlike the ~ paths used elsewhere, these
        ''' are not adjusted for the application's virtual directory. The browser loads them in the
        ''' order written.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-1.12.4.min.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8537.min.js""></script>" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 397, 172, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Empty title element. It renders with no text unless page code sets the page Title.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 569, 15, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Literal placed in the head after the title and empty here. Page code can inject markup
        ''' into it through the litHead field.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As Literal
            Dim ctrl As New Literal()
            litHead = ctrl
            ctrl.ID = "litHead"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 586, 43, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Container for the head script. Its output comes entirely from __RenderRadCodeBlock1
        ''' through the render delegate, so the script can mix fixed text with values read at render
        ''' time, such as client IDs and a session value. Its trace span runs from 631 for 2682,
        ''' which stays inside Head1's span of 280 to 3322.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadCodeBlock1() As Telerik.Web.UI.RadCodeBlock
            Dim ctrl As New Telerik.Web.UI.RadCodeBlock()
            RadCodeBlock1 = ctrl
            ctrl.ID = "RadCodeBlock1"
            ' With this delegate set, the block does not render child controls;
            ' __RenderRadCodeBlock1 writes everything it outputs.
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderRadCodeBlock1))
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 631, 2682, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Writes the head script in nine chunks, alternating fixed text with values known only at
        ''' render time. Each write is wrapped in a begin and end trace call, and the offsets run on
        ''' continuously. For example, 687 + 247 = 934, where the first FolderName.ClientID write
        ''' starts, and 934 + 24 = 958, where the next literal starts. The script defines pageLoad,
        ''' which focuses the FolderName box after a 500 ms delay, and FolderSaved.
        ''' </summary>
        Private Sub __RenderRadCodeBlock1(__w As HtmlTextWriter, parameterContainer As Control)
            ' Path passed to each begin-trace call to identify the source of the chunk. Nothing
            ' else here uses it.
            Const pagePath As String = "/Passwordstate8/passwords/shared/clonefolder.aspx"

            Me.__PageInspector_BeginRenderTracing(New Object() {__w, pagePath, 687, 247, True})
            __w.Write(vbCrLf & "    <script type=""text/javascript"">" & vbCrLf & "        function pageLoad() {" & vbCrLf & vbCrLf & "            //Give the RadComboBox focus - we need a delay for IE8 - seems to be a known issue" & vbCrLf & "            setTimeout(function () {" & vbCrLf & "                document.getElementById('")
            Me.__PageInspector_EndRenderTracing(New Object() {__w})

            Me.__PageInspector_BeginRenderTracing(New Object() {__w, pagePath, 934, 24, False})
            ' The rendered ClientID is written rather than the server ID because a naming
            ' container can prefix it, and the script looks the element up with
            ' document.getElementById.
            __w.Write(FolderName.ClientID)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})

            Me.__PageInspector_BeginRenderTracing(New Object() {__w, pagePath, 958, 148, True})
            __w.Write("').focus();" & vbCrLf & "            }, 500);" & vbCrLf & "        }" & vbCrLf & vbCrLf & "        function FolderSaved(PasswordListID, Redirect, Permissions) {" & vbCrLf & vbCrLf & "            var NavFrom = '")
            Me.__PageInspector_EndRenderTracing(New Object() {__w})

            Me.__PageInspector_BeginRenderTracing(New Object() {__w, pagePath, 1106, 29, False})
            ' If the session has no NavigatedFrom entry, Write receives Nothing and writes
            ' nothing, so NavFrom becomes an empty string in the script.
            __w.Write(Session("NavigatedFrom"))
            Me.__PageInspector_EndRenderTracing(New Object() {__w})

            Me.__PageInspector_BeginRenderTracing(New Object() {__w, pagePath, 1135, 1620, True})
            ' First slice of the string resource: length 1620 starting at offset 0. The trace span
            ' gives 1135 + 1620 = 2755, which is exactly where the next write's span starts.
            Me.WriteUTF8ResourceString(__w, 0, 1620, True)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})

            Me.__PageInspector_BeginRenderTracing(New Object() {__w, pagePath, 2755, 24, False})
            ' Starts a statement that copies the hidden OriginalFolderName value back into the
            ' FolderName box.
            __w.Write(FolderName.ClientID)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})

            Me.__PageInspector_BeginRenderTracing(New Object() {__w, pagePath, 2779, 114, True})
            ' OriginalFolderName is looked up by its literal id, not by a rendered ClientID. The
            ' statement therefore only finds the element while that control renders with exactly
            ' that id, and renaming its ID means changing this text as well.
            __w.Write("').value = document.getElementById('OriginalFolderName').value;" & vbCrLf & "                        document.getElementById('")
            Me.__PageInspector_EndRenderTracing(New Object() {__w})

            Me.__PageInspector_BeginRenderTracing(New Object() {__w, pagePath, 2893, 31, False})
            ' Starts the matching statement for the description box; the rest of that statement
            ' comes from the resource slice written next.
            __w.Write(FolderDescription.ClientID)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})

            Me.__PageInspector_BeginRenderTracing(New Object() {__w, pagePath, 2924, 366, True})
            ' The second slice starts where the first ended: offset 1620, length 366. Together the
            ' two reads cover the first 1986 units of the resource in order, so changing either
            ' offset or length writes the wrong script text.
            Me.WriteUTF8ResourceString(__w, 1620, 366, True)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
        End Sub

        ''' <summary>
        ''' Builds the server-side head. This lets the stylesheet's ~ path be resolved and keeps the
        ''' title and litHead reachable from code. Children are added in render order: stylesheet,
        ''' script tags, title, litHead, then the script block. Its span gives 280 + 3042 = 3322,
        ''' which is where the body literal begins.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim ctrl As New HtmlHead("head")
            Head1 = ctrl
            ctrl.ID = "Head1"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control3())
            parser.AddParsedSubObject(__BuildControl__control4())
            parser.AddParsedSubObject(__BuildControl__control5())
            parser.AddParsedSubObject(__BuildControllitHead())
            parser.AddParsedSubObject(__BuildControlRadCodeBlock1())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 280, 3042, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Opens the body. The form follows it in __BuildControlTree.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3322, 14, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Whitespace-only literal between server controls, kept so the output follows the markup
        ''' layout.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "     ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3368, 7, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Script manager for the form, added ahead of the AJAX controls that depend on it.
        ''' AsyncPostBackTimeout is in seconds, so 3600 gives an asynchronous postback one hour
        ''' before it times out.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
            Dim ctrl As New Telerik.Web.UI.RadScriptManager()
            RadScriptManager1 = ctrl
            ctrl.ID = "RadScriptManager1"
            ctrl.AsyncPostBackTimeout = 3600
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3375, 119, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "     ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3494, 7, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' AutoTooltipify turns elements' title attributes into styled tooltips. AutoCloseDelay is
        ''' in milliseconds, so 20000 keeps a tooltip open for 20 seconds, and OffsetY places it 15
        ''' pixels from its target.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadToolTipManager1() As Telerik.Web.UI.RadToolTipManager
            Dim ctrl As New Telerik.Web.UI.RadToolTipManager()
            RadToolTipManager1 = ctrl
            ' ApplyStyleSheetSkin runs before the properties below are assigned, so the values set
            ' here override any stylesheet-theme skin for this control type. Every builder that
            ' calls it keeps this same order.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadToolTipManager1"
            ctrl.Skin = "Silk"
            ctrl.AutoTooltipify = True
            ctrl.OffsetY = 15
            ctrl.AutoCloseDelay = 20000
            ctrl.Position = Telerik.Web.UI.ToolTipPosition.BottomRight
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3501, 187, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "     ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3688, 7, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Target of the single AJAX setting: SaveAddButton is the control it updates, rendered
        ''' inline. As a settings object rather than a rendered control, it gets no trace call.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "SaveAddButton"
            updated.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return updated
        End Function

        ''' <summary>
        ''' Fills the setting's updated-controls collection with its single entry.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(__ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            __ctrl.Add(__BuildControl__control13())
        End Sub

        ''' <summary>
        ''' Makes SaveAddButton the AJAX initiator and attaches the updated controls from
        ''' __BuildControl__control12. A click on that button is therefore sent as an asynchronous
        ''' request that refreshes SaveAddButton itself.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As Telerik.Web.UI.AjaxSetting
            Dim setting As New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "SaveAddButton"
            __BuildControl__control12(setting.UpdatedControls)
            Return setting
        End Function

        ''' <summary>
        ''' Adds the one AJAX setting to the manager's collection.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(__ctrl As Telerik.Web.UI.AjaxSettingsCollection)
            __ctrl.Add(__BuildControl__control11())
        End Sub

        ''' <summary>
        ''' AJAX manager with a single setting, built after the script manager within the form. Its
        ''' AsyncPostBackTimeout value is written as a plain string attribute through
        ''' IAttributeAccessor.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
            Dim ctrl As New Telerik.Web.UI.RadAjaxManager()
            RadAjaxManager1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadAjaxManager1"
            CType(ctrl, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            __BuildControl__control10(ctrl.AjaxSettings)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3695, 428, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Opens outerPageContainer outside MainPanel, so partial updates of the panel never
        ''' re-render this div. Its closing tag is in __BuildControl__control54.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "    <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4123, 72, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' First child of MainPanel. It opens innerPageContainer and paddingContainer, both closed
        ''' by __BuildControl__control53 at the end of the panel, and opens the title div, which
        ''' __BuildControl__control16 closes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "        <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & "         <div class=""title"">")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4295, 185, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Icon beside the page title. The margin goes in through IAttributeAccessor as a raw style
        ''' attribute.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlImage2() As Image
            Dim ctrl As New Image()
            Image2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image2"
            ctrl.ImageUrl = "~/images/black-password-folders-16.png"
            ctrl.ImageAlign = ImageAlign.Baseline
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 7px;")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4480, 139, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Title text, instructions, and the opening of the table row that holds the tab strip and
        ''' multipage. That row and its cell are closed in __BuildControl__control43.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As LiteralControl
            Dim ctrl As New LiteralControl("Clone Folder</div> " & vbCrLf & "         <div class=""line"" style=""width: 190px;""></div>  " & vbCrLf & "        <table>" & vbCrLf & "             <tr>" & vbCrLf & "                <td>To clone the selected folder, please specify the name of the top level folder, and select the appropriate options.<br /><br />" & vbCrLf & "                    <strong>Note:</strong> No passwords will be cloned with this process, only Folders and Password Lists.<br /><br />" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "                <tr><td style=""padding-left: 3px;"">" & vbCrLf & "                         " & vbCrLf & "                ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4619, 538, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' The only tab in the strip. With SelectedIndex 0 on both the strip and the multipage, it
        ''' shows FolderDetailsPage.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As Telerik.Web.UI.RadTab
            Dim tab As New Telerik.Web.UI.RadTab()
            tab.ApplyStyleSheetSkin(Me)
            tab.Text = "Folder Details"
            Me.__PageInspector_SetTraceData(New Object() {tab, Nothing, 5405, 55, False})
            Return tab
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(__ctrl As Telerik.Web.UI.RadTabCollection)
            __ctrl.Add(__BuildControl__control18())
        End Sub

        ''' <summary>
        ''' MultiPageID refers to RadMultiPage1 by ID, so the two controls must keep matching IDs
        ''' for tabs to switch page views. CausesValidation False keeps tab clicks from running the
        ''' folder name validator.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadTabStrip1() As Telerik.Web.UI.RadTabStrip
            Dim ctrl As New Telerik.Web.UI.RadTabStrip()
            RadTabStrip1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadTabStrip1"
            ctrl.Orientation = Telerik.Web.UI.TabStripOrientation.HorizontalTop
            ctrl.SelectedIndex = 0
            ctrl.MultiPageID = "RadMultiPage1"
            ctrl.Skin = "Metro"
            ' Width is 677 px, two pixels wider than the 675 px multipage below it.
            ctrl.Width = New Unit(677, UnitType.Pixel)
            ctrl.CausesValidation = False
            __BuildControl__control17(ctrl.Tabs)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5157, 388, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                        <!-- no spaces between the tabstrip and multipage, in order to remove unnecessary whitespace -->" & vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5545, 148, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & vbCrLf & "                        <!-- Beginning of Folder Details Tab -->" & vbCrLf & vbCrLf & "                            ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5802, 100, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Opens the form table inside the page view. Each label and input pair that follows sits
        ''' in cells opened and closed by the literals between them.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                <div style=""padding: 10px;"">" & vbCrLf & "                                    Please specify appropriate details below, the click on the Save Button." & vbCrLf & "                                    <br /><br /><br />" & vbCrLf & "                                    <table cellpadding=""0"" cellspacing=""0"">" & vbCrLf & "                                         <tr>" & vbCrLf & "                                            <td style=""height: 25px; width: 135px; vertical-align: top;"">")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5961, 458, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Caption for the Sites box. The asterisk shown after it is plain markup in the next
        ''' literal.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel12() As Label
            Dim ctrl As New Label()
            Label12 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label12"
            ctrl.Text = "Site Location"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6419, 72, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As LiteralControl
            Dim ctrl As New LiteralControl("<span class=""requiredField"">*</span></td>" & vbCrLf & "                                            <td style=""height: 25px; vertical-align: top;"">" & vbCrLf & "                                                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6491, 188, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Site picker. Filter Contains matches typed text anywhere in an item's text,
        ''' AllowCustomText False limits the value to listed items, and MarkFirstMatch False turns
        ''' off automatic highlighting. No items are added here, so the list stays empty unless page
        ''' code fills it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSites() As Telerik.Web.UI.RadComboBox
            Dim ctrl As New Telerik.Web.UI.RadComboBox()
            Sites = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Sites"
            ctrl.Skin = "Metro"
            ctrl.Width = New Unit(454, UnitType.Pixel)
            ctrl.MaxHeight = New Unit(300, UnitType.Pixel)
            ctrl.DropDownWidth = New Unit(454, UnitType.Pixel)
            ctrl.NoWrap = True
            ctrl.Filter = Telerik.Web.UI.RadComboBoxFilter.Contains
            ctrl.AllowCustomText = False
            ctrl.MarkFirstMatch = False
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6679, 382, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As LiteralControl
            Dim ctrl As New LiteralControl("<br />" & vbCrLf & "                                                All nested Folders & Password Lists will be marked as the selected Site above." & vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                         <tr>" & vbCrLf & "                                            <td style=""height: 35px; width: 135px;"">")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7061, 365, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Caption for FolderName. Its asterisk comes from the literal in
        ''' __BuildControl__control24.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel1() As Label
            Dim ctrl As New Label()
            Label1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label1"
            ctrl.Text = "Folder Name"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7426, 69, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As LiteralControl
            Dim ctrl As New LiteralControl("<span class=""requiredField"">*</span>" & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""height: 35px;"">")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7495, 159, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Box for the new top-level folder name. MaxLength 50 becomes the browser's maxlength
        ''' attribute: it limits typing, but the TextBox does not check posted values against it.
        ''' The head script focuses this box and can reset it from OriginalFolderName.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlFolderName() As TextBox
            Dim ctrl As New TextBox()
            FolderName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "FolderName"
            ctrl.Width = New Unit(450, UnitType.Pixel)
            ctrl.MaxLength = 50
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7654, 87, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                        <tr>" & vbCrLf & "                                            <td style=""height: 35px; width: 135px;"">")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7741, 230, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel3() As Label
            Dim ctrl As New Label()
            Label3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label3"
            ctrl.Text = "Description"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7971, 69, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""height: 35px;"">")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8040, 123, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Box for the description. MaxLength 255 is rendered as maxlength, so, as with FolderName,
        ''' only the browser enforces it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlFolderDescription() As TextBox
            Dim ctrl As New TextBox()
            FolderDescription = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "FolderDescription"
            ctrl.Width = New Unit(450, UnitType.Pixel)
            ctrl.MaxLength = 255
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8163, 95, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>                                        " & vbCrLf & "                                    </table>" & vbCrLf & "                                    <br />" & vbCrLf & "                                    <strong>Clone the following Folders and Password Lists:</strong><br />" & vbCrLf & "                                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8258, 374, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Default clone option. Value "1" is preselected, so a form posted without a change reads
        ''' "1" from CloneOptionsButton.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As ListItem
            Dim item As New ListItem()
            item.Value = "1"
            item.Selected = True
            item.Text = "All nested Folders and Password Lists"
            Return item
        End Function

        ''' <summary>
        ''' Second clone option, value "2". SelectedValue returns these values as strings.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As ListItem
            Dim item As New ListItem()
            item.Value = "2"
            item.Text = "Just the nested Folders"
            Return item
        End Function

        ''' <summary>
        ''' Adds the two options in display order: index 0 holds value "1" and index 1 holds value
        ''' "2".
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(__ctrl As ListItemCollection)
            __ctrl.Add(__BuildControl__control29())
            __ctrl.Add(__BuildControl__control30())
        End Sub

        ''' <summary>
        ''' Radio list laid out horizontally, with its items supplied by __BuildControl__control28.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlCloneOptionsButton() As RadioButtonList
            Dim ctrl As New RadioButtonList()
            CloneOptionsButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CloneOptionsButton"
            ctrl.RepeatDirection = RepeatDirection.Horizontal
            __BuildControl__control28(ctrl.Items)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8632, 387, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                    <br /><br />" & vbCrLf & "                                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 9019, 88, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                        <strong>Apply the following permissions:</strong><br />" & vbCrLf & "                                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 9159, 139, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Default permission choice, value "1", preselected. The three values "1", "2" and "3" go
        ''' with the texts for cloning current permissions, the user's own account only, and none.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As ListItem
            Dim item As New ListItem()
            item.Value = "1"
            item.Selected = True
            item.Text = "Clone current permissions"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As ListItem
            Dim item As New ListItem()
            item.Value = "2"
            item.Text = "Only for my account"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As ListItem
            Dim item As New ListItem()
            item.Value = "3"
            item.Text = "None"
            Return item
        End Function

        ''' <summary>
        ''' Adds the three permission options in order, so index and value differ by one: index 0
        ''' holds "1" and index 2 holds "3".
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(__ctrl As ListItemCollection)
            __ctrl.Add(__BuildControl__control34())
            __ctrl.Add(__BuildControl__control35())
            __ctrl.Add(__BuildControl__control36())
        End Sub

        ''' <summary>
        ''' Horizontal radio list for permissions, placed inside ManageFolderPermissionsDiv so it is
        ''' shown and hidden together with its heading.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlPermissionsButton() As RadioButtonList
            Dim ctrl As New RadioButtonList()
            PermissionsButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "PermissionsButton"
            ctrl.RepeatDirection = RepeatDirection.Horizontal
            __BuildControl__control33(ctrl.Items)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 9298, 471, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & vbCrLf & "                                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 9769, 44, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                            <br />" & vbCrLf & "                                            <table style=""padding: 0px; border: 0px;"">" & vbCrLf & "                                                <tr>" & vbCrLf & "                                                    <td>")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 9880, 252, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImage17() As Image
            Dim ctrl As New Image()
            Image17 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image17"
            ctrl.ImageUrl = "~/images/red-info-16.png"
            ctrl.ImageAlign = ImageAlign.AbsBottom
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 10132, 100, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As LiteralControl
            Dim ctrl As New LiteralControl("&nbsp;</td>" & vbCrLf & "                                                    <td>This Folder is currently configured to propagate permissions down to all nested Folders and Password Lists, so you cannot change the 'Apply the following permissions' options here.</td>" & vbCrLf & "                                                </tr>" & vbCrLf & "                                            </table>                                            " & vbCrLf & "                                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 10232, 449, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Notice explaining why the permission options cannot be changed. Visible False is a
        ''' server-side setting: the div, its icon and its text are not rendered at all until page
        ''' code sets Visible to True, so client script has nothing to reveal.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlPropagatePermissionsAlert() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            PropagatePermissionsAlert = ctrl
            ctrl.ID = "PropagatePermissionsAlert"
            ctrl.Visible = False
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control38())
            parser.AddParsedSubObject(__BuildControlImage17())
            parser.AddParsedSubObject(__BuildControl__control39())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 9813, 874, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 10687, 38, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Groups the permission heading, radio list and propagation notice under one ID. Page code
        ''' can show or hide the whole block through the ManageFolderPermissionsDiv field; it is
        ''' visible by default.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlManageFolderPermissionsDiv() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ManageFolderPermissionsDiv = ctrl
            ctrl.ID = "ManageFolderPermissionsDiv"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control32())
            parser.AddParsedSubObject(__BuildControlPermissionsButton())
            parser.AddParsedSubObject(__BuildControl__control37())
            parser.AddParsedSubObject(__BuildControlPropagatePermissionsAlert())
            parser.AddParsedSubObject(__BuildControl__control40())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 9107, 1624, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                            ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 10731, 70, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' The single page view. Its children are added in markup order, with labels, inputs and
        ''' radio lists interleaved with the literals that open and close their table cells, so
        ''' moving a control means moving the literals around it too.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlFolderDetailsPage() As Telerik.Web.UI.RadPageView
            Dim ctrl As New Telerik.Web.UI.RadPageView()
            FolderDetailsPage = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "FolderDetailsPage"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control21())
            parser.AddParsedSubObject(__BuildControlLabel12())
            parser.AddParsedSubObject(__BuildControl__control22())
            parser.AddParsedSubObject(__BuildControlSites())
            parser.AddParsedSubObject(__BuildControl__control23())
            parser.AddParsedSubObject(__BuildControlLabel1())
            parser.AddParsedSubObject(__BuildControl__control24())
            parser.AddParsedSubObject(__BuildControlFolderName())
            parser.AddParsedSubObject(__BuildControl__control25())
            parser.AddParsedSubObject(__BuildControlLabel3())
            parser.AddParsedSubObject(__BuildControl__control26())
            parser.AddParsedSubObject(__BuildControlFolderDescription())
            parser.AddParsedSubObject(__BuildControl__control27())
            parser.AddParsedSubObject(__BuildControlCloneOptionsButton())
            parser.AddParsedSubObject(__BuildControl__control31())
            parser.AddParsedSubObject(__BuildControlManageFolderPermissionsDiv())
            parser.AddParsedSubObject(__BuildControl__control41())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5902, 4921, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & vbCrLf & "                        <!-- End of Folder Details Tab -->" & vbCrLf & vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 10823, 90, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' SelectedIndex 0 selects FolderDetailsPage, the only page view. The literals before and
        ''' after it hold only whitespace and markup comments.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadMultiPage1() As Telerik.Web.UI.RadMultiPage
            Dim ctrl As New Telerik.Web.UI.RadMultiPage()
            RadMultiPage1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadMultiPage1"
            ctrl.SelectedIndex = 0
            ctrl.Width = New Unit(675, UnitType.Pixel)
            ctrl.CssClass = "multiPage"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control20())
            parser.AddParsedSubObject(__BuildControlFolderDetailsPage())
            parser.AddParsedSubObject(__BuildControl__control42())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5693, 5243, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Closes the tab row and opens the row that holds the status area, floated left, and the
        ''' buttons, floated right.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                </td></tr>" & vbCrLf & "                <tr><td>" & vbCrLf & "                    <div style=""float: left; padding-top: 5px;"">" & vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 10936, 146, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' ChrW(&amp;HA0) is a non-breaking space, so the gap after "Status:" survives HTML
        ''' whitespace collapsing.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlStatusLabel() As Label
            Dim ctrl As New Label()
            StatusLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "StatusLabel"
            ctrl.Text = "Status:" & ChrW(&HA0)
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left;")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11082, 97, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Spinner hidden by an inline display: none. Because Visible stays True, it is still
        ''' rendered, so client script can show it by changing the style. CssClass is an empty
        ''' string, so it adds no class.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlloadingImage1() As Image
            Dim ctrl As New Image()
            loadingImage1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "loadingImage1"
            ctrl.ImageUrl = "~/images/loading.gif"
            ctrl.CssClass = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none; padding-left: 10px; padding-top: 1px;")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11179, 152, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    <div style=""float: right; padding-top: 5px;"">" & vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11331, 121, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As LiteralControl
            Dim ctrl As New LiteralControl("Save")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11550, 4, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Posts back the form. It keeps the default CausesValidation of True, so
        ''' RequiredFieldValidator1 must pass before the postback.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSaveButton() As LinkButton
            Dim ctrl As New LinkButton()
            SaveButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SaveButton"
            ctrl.CssClass = "stLink2"
            ' There is no "return" before the call, so the result of updateStatus is discarded. The
            ' postback goes ahead after it runs unless client validation stops it.
            ctrl.OnClientClick = "updateStatus();"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control45())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11452, 119, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11571, 26, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As LiteralControl
            Dim ctrl As New LiteralControl("Save & Clone Again")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11698, 18, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Runs the same client call as SaveButton. It is also the initiator in RadAjaxManager1's
        ''' only AJAX setting, which names it as the control to update.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSaveAddButton() As LinkButton
            Dim ctrl As New LinkButton()
            SaveAddButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SaveAddButton"
            ctrl.CssClass = "stLink2"
            ctrl.OnClientClick = "updateStatus();"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control47())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11597, 136, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11733, 26, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As LiteralControl
            Dim ctrl As New LiteralControl("Cancel")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11852, 6, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' CausesValidation False lets Cancel post back even when FolderName is empty. It has no
        ''' client click script.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlCancelButton() As LinkButton
            Dim ctrl As New LinkButton()
            CancelButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CancelButton"
            ctrl.CssClass = "stLink2"
            ctrl.CausesValidation = False
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control49())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11759, 116, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                </td></tr>" & vbCrLf & "                </table>" & vbCrLf & "         " & vbCrLf & "         <!-- Beginning Hidden Fields -->" & vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11875, 146, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Hidden by an inline style rather than Visible False, so it is still rendered and its
        ''' value posts back with the form.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHiddenSelectedTreeNode() As TextBox
            Dim ctrl As New TextBox()
            HiddenSelectedTreeNode = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "HiddenSelectedTreeNode"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12021, 93, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As LiteralControl
            Dim ctrl As New LiteralControl(" <!-- Used so we can store the selected tree node value from the page /navigation/passwords/aspx -->" & vbCrLf & "        <!-- End Hidden Fields -->" & vbCrLf & vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12114, 148, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' ControlToValidate refers to FolderName by ID. Display None hides the inline message, so
        ''' the error text reaches the user only through ValidationSummary1. It is the only
        ''' validator built on this page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRequiredFieldValidator1() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            RequiredFieldValidator1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RequiredFieldValidator1"
            ctrl.ControlToValidate = "FolderName"
            ctrl.Display = ValidatorDisplay.None
            ctrl.ErrorMessage = "Folder is a required field"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12262, 189, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12451, 10, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' ShowMessageBox True with ShowSummary False means a failed validation appears as a
        ''' browser alert listing the error messages, and nothing is shown in the page body.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlValidationSummary1() As ValidationSummary
            Dim ctrl As New ValidationSummary()
            ValidationSummary1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ValidationSummary1"
            ctrl.Height = New Unit(67, UnitType.Pixel)
            ctrl.ShowMessageBox = True
            ctrl.ShowSummary = False
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12461, 120, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Closes paddingContainer and innerPageContainer, the two divs opened by
        ''' __BuildControl__control15, so the panel's markup is balanced.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & vbCrLf & "        </div>" & vbCrLf & "        </div>" & vbCrLf & "       ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12581, 43, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' AJAX panel holding the visible content: title, tabs, form fields, buttons and
        ''' validators. Its asynchronous updates re-render only what is inside it, so the outer div
        ''' and the OriginalFolderName and OriginalFolderDescription boxes keep the markup they had
        ''' when the page was first rendered. Width and height are 100 percent.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
            Dim ctrl As New Telerik.Web.UI.RadAjaxPanel()
            MainPanel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MainPanel"
            ctrl.Width = New Unit(100, UnitType.Percentage)
            ctrl.Height = New Unit(100, UnitType.Percentage)
            ctrl.CssClass = "mainPanel"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control15())
            parser.AddParsedSubObject(__BuildControlImage2())
            parser.AddParsedSubObject(__BuildControl__control16())
            parser.AddParsedSubObject(__BuildControlRadTabStrip1())
            parser.AddParsedSubObject(__BuildControl__control19())
            parser.AddParsedSubObject(__BuildControlRadMultiPage1())
            parser.AddParsedSubObject(__BuildControl__control43())
            parser.AddParsedSubObject(__BuildControlStatusLabel())
            parser.AddParsedSubObject(__BuildControlloadingImage1())
            parser.AddParsedSubObject(__BuildControl__control44())
            parser.AddParsedSubObject(__BuildControlSaveButton())
            parser.AddParsedSubObject(__BuildControl__control46())
            parser.AddParsedSubObject(__BuildControlSaveAddButton())
            parser.AddParsedSubObject(__BuildControl__control48())
            parser.AddParsedSubObject(__BuildControlCancelButton())
            parser.AddParsedSubObject(__BuildControl__control50())
            parser.AddParsedSubObject(__BuildControlHiddenSelectedTreeNode())
            parser.AddParsedSubObject(__BuildControl__control51())
            parser.AddParsedSubObject(__BuildControlRequiredFieldValidator1())
            parser.AddParsedSubObject(__BuildControl__control52())
            parser.AddParsedSubObject(__BuildControlValidationSummary1())
            parser.AddParsedSubObject(__BuildControl__control53())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4195, 8452, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Closes outerPageContainer, opened in __BuildControl__control14, then starts the
        ''' hidden-fields section.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & vbCrLf & "        </div>" & vbCrLf & vbCrLf & "         <!-- Beginning of Hidden Fields -->" & vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12647, 76, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Holds the folder's current name, hidden by an inline style. The head script copies its
        ''' value back into FolderName and finds it by the literal id "OriginalFolderName".
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlOriginalFolderName() As TextBox
            Dim ctrl As New TextBox()
            OriginalFolderName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "OriginalFolderName"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12723, 89, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12812, 10, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Counterpart for the description, also hidden by style and posted with the form.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlOriginalFolderDescription() As TextBox
            Dim ctrl As New TextBox()
            OriginalFolderDescription = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "OriginalFolderDescription"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12822, 96, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "        <!-- End Of Hidden Fields -->" & vbCrLf & "        " & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12918, 55, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' The server form. Every input and button lies inside it, so all of them post back
        ''' together. The script manager and AJAX manager are added before MainPanel, the content
        ''' that relies on them.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control7())
            parser.AddParsedSubObject(__BuildControlRadScriptManager1())
            parser.AddParsedSubObject(__BuildControl__control8())
            parser.AddParsedSubObject(__BuildControlRadToolTipManager1())
            parser.AddParsedSubObject(__BuildControl__control9())
            parser.AddParsedSubObject(__BuildControlRadAjaxManager1())
            parser.AddParsedSubObject(__BuildControl__control14())
            parser.AddParsedSubObject(__BuildControlMainPanel())
            parser.AddParsedSubObject(__BuildControl__control54())
            parser.AddParsedSubObject(__BuildControlOriginalFolderName())
            parser.AddParsedSubObject(__BuildControl__control55())
            parser.AddParsedSubObject(__BuildControlOriginalFolderDescription())
            parser.AddParsedSubObject(__BuildControl__control56())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3336, 9644, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Closes the body and html elements opened by __BuildControl__control6 and
        ''' __BuildControl__control2.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12980, 18, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Assembles the page in document order. ViewStateEncryptionMode Always encrypts view state
        ''' on every response. InitializeCulture runs before any control is built, so culture
        ''' settings made there apply while the tree is created.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(__ctrl As passwords_shared_clonefolder_aspx)
            __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
            Me.InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(__BuildControl__control2())
            parser.AddParsedSubObject(__BuildControlHead1())
            parser.AddParsedSubObject(__BuildControl__control6())
            parser.AddParsedSubObject(__BuildControlform1())
            parser.AddParsedSubObject(__BuildControl__control57())
        End Sub

        ''' <summary>
        ''' Builds the page for each request. Base setup runs first, and the file dependencies are
        ''' attached only after the tree exists.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The string resource pointer is set before the control tree is built. The render
            ' method of RadCodeBlock1 later reads the head script from it by offset.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation for this request: form, query string and cookie values
            ' are checked when first read, so this call must come before page code reads them.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns the same fixed value on every call; the runtime uses it to identify this page
        ''' type, for example when checking view state.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 304876693
        End Function

        ''' <summary>
        ''' Adds no behavior of its own; the whole request pipeline is the base implementation.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
