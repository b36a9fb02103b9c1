''' <summary>
''' Page class whose Load handler is empty, adding no load-time behaviour.
''' </summary>
Public Class _Default1
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
