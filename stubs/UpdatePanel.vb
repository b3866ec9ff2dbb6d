' Stand-in for the part of System.Web.UI.UpdatePanel that Mono lacks: IAttributeAccessor, through
' which the page sets the panel's style. The page's "New UpdatePanel()" in Namespace ASP finds this
' class; the attributes are written on the panel's element.
Namespace ASP

    Public Class UpdatePanel
        Inherits System.Web.UI.UpdatePanel
        Implements IAttributeAccessor

        Private ReadOnly _attributes As New Dictionary(Of String, String)

        Public Function GetAttribute(ByVal key As String) As String Implements IAttributeAccessor.GetAttribute
            Dim value As String = Nothing
            _attributes.TryGetValue(key, value)
            Return value
        End Function

        Public Sub SetAttribute(ByVal key As String, ByVal value As String) Implements IAttributeAccessor.SetAttribute
            _attributes(key) = value
        End Sub

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
            For Each attribute As KeyValuePair(Of String, String) In _attributes
                writer.AddAttribute(attribute.Key, attribute.Value)
            Next
            MyBase.Render(writer)
        End Sub

    End Class

End Namespace
