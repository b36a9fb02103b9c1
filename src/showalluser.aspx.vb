''' <summary>
''' Web page class whose Load handler is empty, so loading runs no code-behind logic.
''' </summary>
Public Class showalluser
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
