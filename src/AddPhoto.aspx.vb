Imports System.Data.OleDb
Imports System.Configuration
Public Class AddPhoto
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The tag page passes its tag in the query string.
        If Not (IsPostBack) Then
            ' Filled only on the first request; on a postback the posted text box value is kept,
            ' so a tag the user edited is not overwritten.
            tb_Tag.Text = Request.QueryString("Tag")
        End If
    End Sub

    Protected Sub btn_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Save.Click

        ' With no uploaded file the handler stops here, before anything is written to disk or to
        ' Photolist, so the page only shows the message.
        If Not fup_Picture.HasFile Then
            lbl_Message.Text = "Choose a picture to upload."
            Return
        End If
        ' A new GUID per upload keeps file names unique, as on editProfile.
        Dim filename As String = Guid.NewGuid().ToString() & ".jpg"
        fup_Picture.SaveAs(Request.MapPath("Pictures") & "/" & filename)

        Dim objConn As New OleDbConnection(ConfigurationManager.ConnectionStrings("KOPConn").ConnectionString)
        Dim strSQL As String = "INSERT INTO Photolist (PhotoName,Tag,TravellerName,Picture,UploadDate) VALUES (@f1,@f2,@f3,@f4,@f5)"
        Dim cmd As New OleDbCommand(strSQL, objConn)
        cmd.CommandType = CommandType.Text
        objConn.Open()
        cmd.Parameters.AddWithValue("@f1", tb_PhotoName.Text)
        cmd.Parameters.AddWithValue("@f2", tb_Tag.Text)
        cmd.Parameters.AddWithValue("@f3", User.Identity.Name)
        ' Stored as a path relative to the site root, pointing into the same Pictures folder the
        ' file was just saved to.
        cmd.Parameters.AddWithValue("@f4", "Pictures/" & filename)
        ' Stored as text: two-digit day, month and four-digit year, a space, then 24-hour time;
        ' the slash is the current culture's date separator.
        cmd.Parameters.AddWithValue("@f5", Format(Now, "dd/MM/yyyy ") + Format(Now, "HH:mm:ss"))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        objConn.Close()
        objConn.Dispose()

        ' The tag is URL-encoded so that a tag with spaces or an ampersand still reaches the tag
        ' page whole.
        Response.Redirect("PhotoViewedbyTag.aspx?Tag=" & Server.UrlEncode(tb_Tag.Text))

    End Sub

End Class
