' Stand-in for the Telerik.Web.UI control library, which no registry here serves. It holds only
' the types and members that the Clone Folder page calls, each doing its plain work with full
' postbacks: no AJAX partial updates, no skins, no client-side behaviour of its own.

Namespace Telerik.Web.UI

    ''' <summary>Renders its children, including the server values written in its render method.</summary>
    Public Class RadCodeBlock
        Inherits Control
    End Class

    ''' <summary>Loads ASP.NET AJAX's client script, which calls the page's pageLoad().</summary>
    Public Class RadScriptManager
        Inherits ScriptManager

        Public Sub New()
            EnablePartialRendering = False
        End Sub
    End Class

    Public Enum ToolTipPosition
        BottomRight
    End Enum

    ''' <summary>Keeps its settings; the browser shows title attributes as tooltips by itself.</summary>
    Public Class RadToolTipManager
        Inherits Control

        Public Property Skin As String
        Public Property AutoTooltipify As Boolean
        Public Property OffsetY As Integer
        Public Property AutoCloseDelay As Integer
        Public Property Position As ToolTipPosition
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String
        Public Property UpdatePanelRenderMode As UpdatePanelRenderMode
    End Class

    Public Class AjaxUpdatedControlsCollection
        Inherits List(Of AjaxUpdatedControl)
    End Class

    Public Class AjaxSetting
        Public Property AjaxControlID As String
        Public ReadOnly Property UpdatedControls As New AjaxUpdatedControlsCollection()
    End Class

    Public Class AjaxSettingsCollection
        Inherits List(Of AjaxSetting)
    End Class

    ''' <summary>Keeps its settings and renders nothing: every postback is a full one.</summary>
    Public Class RadAjaxManager
        Inherits WebControl

        Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection()

        Protected Overrides Sub Render(writer As HtmlTextWriter)
        End Sub
    End Class

    ''' <summary>A panel whose postbacks are full ones.</summary>
    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    Public Enum TabStripOrientation
        HorizontalTop
    End Enum

    Public Class RadTab
        Inherits Control

        Public Property Text As String
    End Class

    Public Class RadTabCollection
        Inherits List(Of RadTab)
    End Class

    ''' <summary>Renders its tabs' text, the selected tab marked.</summary>
    Public Class RadTabStrip
        Inherits Panel

        Public Property Orientation As TabStripOrientation
        Public Property SelectedIndex As Integer
        Public Property MultiPageID As String
        Public Property Skin As String
        Public Property CausesValidation As Boolean
        Public ReadOnly Property Tabs As New RadTabCollection()

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            For index As Integer = 0 To Tabs.Count - 1
                writer.AddAttribute(HtmlTextWriterAttribute.Class, If(index = SelectedIndex, "rtsLink rtsSelected", "rtsLink"))
                writer.RenderBeginTag(HtmlTextWriterTag.Span)
                writer.WriteEncodedText(Tabs(index).Text)
                writer.RenderEndTag()
            Next
        End Sub
    End Class

    Public Class RadPageView
        Inherits Panel
    End Class

    ''' <summary>Renders only the page view at SelectedIndex.</summary>
    Public Class RadMultiPage
        Inherits Panel

        Public Property SelectedIndex As Integer

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            Dim pageViews = Controls.OfType(Of RadPageView)().ToList()
            If SelectedIndex >= 0 AndAlso SelectedIndex < pageViews.Count Then pageViews(SelectedIndex).RenderControl(writer)
        End Sub
    End Class

    Public Enum RadComboBoxFilter
        Contains
    End Enum

    ''' <summary>A drop-down list: its chosen item posts back, and it is filled by data binding.</summary>
    Public Class RadComboBox
        Inherits DropDownList

        Public Property Skin As String
        Public Property MaxHeight As Unit
        Public Property DropDownWidth As Unit
        Public Property NoWrap As Boolean
        Public Property Filter As RadComboBoxFilter
        Public Property AllowCustomText As Boolean
        Public Property MarkFirstMatch As Boolean
    End Class

End Namespace
