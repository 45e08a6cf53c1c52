' Stand-in for the RadMenu of Telerik UI for ASP.NET AJAX, which no registry serves: renders its items
' as nested lists; a click on an item that posts back calls the OnClientItemClicking function first,
' with an argument that offers get_item().get_text() and set_cancel(), posts back unless that cancelled
' it, and raises ItemClick with the item. Item values live in view state. Client-only settings are kept
' and not acted on.
Namespace Telerik.Web.UI

    Public Class RadMenu
        Inherits WebControl
        Implements IPostBackEventHandler

        Public Event ItemClick(sender As Object, e As RadMenuEventArgs)

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Public ReadOnly Property Items As New RadMenuItemCollection
        Public ReadOnly Property ExpandAnimation As New AnimationSettings
        Public ReadOnly Property CollapseAnimation As New AnimationSettings
        Public Property Skin As String
        Public Property OnClientItemClicking As String
        Public Property ClickToOpen As Boolean

        ' Every item, each followed by its own items: an item's index here is its postback argument.
        Private Function AllItems(Optional items As RadMenuItemCollection = Nothing) As List(Of RadMenuItem)
            Dim all As New List(Of RadMenuItem)
            For Each item As RadMenuItem In If(items, Me.Items)
                all.Add(item)
                all.AddRange(AllItems(item.Items))
            Next
            Return all
        End Function

        Protected Overrides Function SaveViewState() As Object
            Return New Pair(MyBase.SaveViewState(), AllItems().Select(Function(item) item.Value).ToArray())
        End Function

        ''' <summary>
        ''' Only the values are restored, by position, onto items that must already exist on this
        ''' request, in the same order and at least as many as were saved. Telerik's RadMenu keeps
        ''' whole items in view state, so items added in code there survive a postback without being
        ''' added again.
        ''' </summary>
        Protected Overrides Sub LoadViewState(savedState As Object)
            Dim state As Pair = savedState
            MyBase.LoadViewState(state.First)
            Dim values As String() = state.Second
            Dim all As List(Of RadMenuItem) = AllItems()
            For i As Integer = 0 To values.Length - 1
                all(i).Value = values(i)
            Next
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            RenderItems(writer, Items, AllItems())
        End Sub

        Private Sub RenderItems(writer As HtmlTextWriter, items As RadMenuItemCollection, all As List(Of RadMenuItem))
            writer.RenderBeginTag(HtmlTextWriterTag.Ul)
            For Each item As RadMenuItem In items
                item.Attributes.AddAttributes(writer)
                writer.RenderBeginTag(HtmlTextWriterTag.Li)
                If item.PostBack Then
                    Dim script As String = "var a={c:false,get_item:function(){return{get_text:function(){return '" & HttpUtility.JavaScriptStringEncode(item.Text) & "'}}},set_cancel:function(c){this.c=c}};"
                    If OnClientItemClicking <> "" Then script &= OnClientItemClicking & "(this,a);"
                    writer.AddAttribute(HtmlTextWriterAttribute.Onclick, script & "if(!a.c)" & Page.ClientScript.GetPostBackEventReference(Me, all.IndexOf(item).ToString()) & ";return false;")
                End If
                writer.AddAttribute(HtmlTextWriterAttribute.Href, "#")
                writer.RenderBeginTag(HtmlTextWriterTag.A)
                If item.ImageUrl <> "" Then
                    writer.AddAttribute(HtmlTextWriterAttribute.Src, ResolveUrl(item.ImageUrl))
                    writer.RenderBeginTag(HtmlTextWriterTag.Img)
                    writer.RenderEndTag()
                End If
                writer.WriteEncodedText(item.Text)
                writer.RenderEndTag()
                If item.Items.Count > 0 Then RenderItems(writer, item.Items, all)
                writer.RenderEndTag()
            Next
            writer.RenderEndTag()
        End Sub

        Public Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            RaiseEvent ItemClick(Me, New RadMenuEventArgs With {.Item = AllItems()(CInt(eventArgument))})
        End Sub

    End Class

    Public Class RadMenuItem
        Inherits WebControl

        Public ReadOnly Property Items As New RadMenuItemCollection
        Public ReadOnly Property GroupSettings As New MenuItemGroupSettings
        Public Property Text As String
        Public Property Value As String
        Public Property ImageUrl As String
        Public Property HoveredImageUrl As String
        Public Property ExpandedImageUrl As String
        Public Property FocusedCssClass As String
        Public Property PostBack As Boolean = True
    End Class

    Public Class RadMenuItemCollection
        Inherits List(Of RadMenuItem)
    End Class

    Public Class MenuItemGroupSettings
        Public Property OffsetX As Integer
        Public Property OffsetY As Integer
    End Class

    Public Class RadMenuEventArgs
        Inherits EventArgs

        Public Property Item As RadMenuItem
    End Class

End Namespace
