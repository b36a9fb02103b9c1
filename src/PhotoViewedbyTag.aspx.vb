''' <summary>
''' Tag listing comes from the declared data source controls; Page_Load is empty.
''' </summary>
Public Class PhotoViewedbyTag
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
