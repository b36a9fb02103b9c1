''' <summary>
''' Tag listing comes from the declared data source controls; Page_Load hands the tag on to the
''' add-photo page.
''' </summary>
Public Class PhotoViewedbyTag
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        btn_AddNewPhoto.PostBackUrl = "~/AddPhoto.aspx?Tag=" & Server.UrlEncode(Request.Params("Tag"))
    End Sub

End Class
