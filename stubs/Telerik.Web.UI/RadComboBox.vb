' Stand-in for the RadComboBox of Telerik UI for ASP.NET AJAX, which no registry serves: its items are
' handed on to ASP.NET's own DropDownList, which renders them, posts back on a change with AutoPostBack,
' keeps the selection and Enabled in view state, and finds SelectedValue by Value, an item's Value
' falling back to its Text. Client-only settings are kept and not acted on.
Namespace Telerik.Web.UI

    Public Class RadComboBox
        Inherits DropDownList

        Public Shadows Event SelectedIndexChanged(sender As Object, e As RadComboBoxSelectedIndexChangedEventArgs)

        Public Sub New()
            Items = New RadComboBoxItemCollection With {.ListItems = MyBase.Items}
        End Sub

        Public Shadows ReadOnly Property Items As RadComboBoxItemCollection
        Public Property Skin As String
        Public Property OnClientSelectedIndexChanging As String

        ' Mono's DropDownList marks a disabled list with a class alone, and the browser would still change it.
        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            If Not IsEnabled Then writer.AddAttribute(HtmlTextWriterAttribute.Disabled, "disabled")
            MyBase.AddAttributesToRender(writer)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            RaiseEvent SelectedIndexChanged(Me, New RadComboBoxSelectedIndexChangedEventArgs())
        End Sub

    End Class

    Public Class RadComboBoxItemCollection
        Friend ListItems As ListItemCollection

        Public Sub Add(item As RadComboBoxItem)
            ListItems.Add(New ListItem(item.Text, item.Value))
        End Sub
    End Class

    Public Class RadComboBoxItem
        Inherits WebControl

        Public Property Text As String
        Public Property Value As String
        Public Property ImageUrl As String
    End Class

    Public Class RadComboBoxSelectedIndexChangedEventArgs
        Inherits EventArgs
    End Class

End Namespace
