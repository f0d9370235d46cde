' Stand-in for Telerik UI for ASP.NET AJAX (Telerik.Web.UI), which no registry here serves.
' Only the types and members that the page's designer files use, as plain Web Forms controls.
' None is a naming container, so the page script finds its controls by their plain IDs.
Namespace Telerik.Web.UI

    ' Draws its content through the render delegate that the page compiler sets.
    Public Class RadCodeBlock
        Inherits Control
    End Class

    Public Class RadScriptManager
        Inherits ScriptManager
    End Class

    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    ' Keeps its settings and draws nothing: postbacks stay full postbacks.
    Public Class RadAjaxManager
        Inherits WebControl

        Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection
        Public ReadOnly Property ClientEvents As New AjaxClientEvents

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        End Sub
    End Class

    Public Class AjaxSetting
        Public Property AjaxControlID As String
        Public ReadOnly Property UpdatedControls As New AjaxUpdatedControlsCollection
    End Class

    Public Class AjaxSettingsCollection
        Inherits System.Collections.ObjectModel.Collection(Of AjaxSetting)
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String
    End Class

    Public Class AjaxUpdatedControlsCollection
        Inherits System.Collections.ObjectModel.Collection(Of AjaxUpdatedControl)
    End Class

    Public Class AjaxClientEvents
    End Class

    Public Enum TabStripOrientation
        HorizontalTop
    End Enum

    Public Class RadTab
        Inherits Control

        Public Property Text As String
    End Class

    Public Class RadTabCollection
        Inherits System.Collections.ObjectModel.Collection(Of RadTab)
    End Class

    ' Draws its tabs' text.
    Public Class RadTabStrip
        Inherits WebControl

        Public Property Orientation As TabStripOrientation
        Public Property SelectedIndex As Integer
        Public Property MultiPageID As String
        Public Property Skin As String
        Public Property CausesValidation As Boolean
        Public ReadOnly Property Tabs As New RadTabCollection

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property

        Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
            For Each Tab As RadTab In Tabs
                writer.RenderBeginTag(HtmlTextWriterTag.Span)
                writer.WriteEncodedText(Tab.Text)
                writer.RenderEndTag()
            Next
        End Sub
    End Class

    Public Class RadPageView
        Inherits WebControl

        Public Property Selected As Boolean

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property
    End Class

    ' Draws the text around its views and, of the views, only the selected one.
    Public Class RadMultiPage
        Inherits WebControl

        Public Property SelectedIndex As Integer

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property

        Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
            Dim ViewIndex As Integer = 0
            For Each Child As Control In Controls
                If TypeOf Child Is RadPageView Then
                    If ViewIndex = SelectedIndex Then Child.RenderControl(writer)
                    ViewIndex += 1
                Else
                    Child.RenderControl(writer)
                End If
            Next
        End Sub
    End Class

End Namespace
