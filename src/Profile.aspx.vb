Public Class Profile
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both buttons show only to a signed-in user whose name equals TravellerName.
        If User.Identity.IsAuthenticated AndAlso Request.Params("TravellerName") = User.Identity.Name Then
            btn_editProfile.Visible = True
            btn_changePassword.Visible = True
        Else
            btn_editProfile.Visible = False
            btn_changePassword.Visible = False
        End If
    End Sub


End Class
