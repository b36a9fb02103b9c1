' On first load, reads the signed-in user's Profile row into the text boxes, matching
' TravellerName against the identity name. On save, an uploaded picture is stored in the Pictures
' folder under a new GUID file name. The same row is then updated from the boxes, and the browser
' is sent to that user's Profile page. Both handlers open their own connection from the KOPConn
' string.
Imports System.Data.OleDb
Imports System.Configuration
Public Class editProfile
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Filling only on first load keeps the user's edits from being replaced by stored values
        ' before btn_Save_Click reads them.
        If Not (IsPostBack) Then
            Dim objConn As New OleDbConnection(ConfigurationManager.ConnectionStrings("KOPConn").ConnectionString)
            Dim strSQL As String = "SELECT * FROM Profile WHERE TravellerName=@f1"
            Dim cmd As New OleDbCommand(strSQL, objConn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@f1", User.Identity.Name)
            objConn.Open()
            Dim result As OleDbDataReader = cmd.ExecuteReader()
            ' Only the first matching row is read; with none, the boxes stay empty.
            If result.HasRows() Then
                result.Read()
                If Not IsDBNull(result.Item("FirstName")) Then
                    tb_FirstName.Text = result.Item("FirstName")
                End If
                If Not IsDBNull(result.Item("LastName")) Then
                    tb_LastName.Text = result.Item("LastName")
                End If
                If Not IsDBNull(result.Item("Description")) Then
                    tb_Description.Text = result.Item("Description")
                End If
                If Not IsDBNull(result.Item("DoB")) Then
                    tb_DoB.Text = result.Item("DoB")
                End If
            End If
            result.Close()
            cmd.Dispose()
            objConn.Close()
            objConn.Dispose()
        End If
    End Sub

    Protected Sub btn_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Save.Click

        Dim filename As String = ""
        If fup_Picture.HasFile Then
            Dim uploadNewGuid As Guid = Guid.NewGuid()
            filename = uploadNewGuid.ToString() & ".jpg"
            Dim path As String = Request.MapPath("Pictures") & "/" & filename
            fup_Picture.SaveAs(path)
        End If

        Dim objConn As New OleDbConnection(ConfigurationManager.ConnectionStrings("KOPConn").ConnectionString)
        Dim strSQL As String

        ' Picture is left out when nothing was uploaded, so the stored picture path is kept.
        If fup_Picture.HasFile Then
            strSQL = "UPDATE Profile SET FirstName=@f1,LastName=@f2,Description=@f3,DoB=@f4,Picture=@f5,LastUploadDate=@f6 WHERE TravellerName=@f7"
        Else
            strSQL = "UPDATE Profile SET FirstName=@f1,LastName=@f2,Description=@f3,DoB=@f4,LastUploadDate=@f6 WHERE TravellerName=@f7"
        End If
        Dim cmd As New OleDbCommand(strSQL, objConn)
        cmd.CommandType = CommandType.Text
        objConn.Open()
        ' OleDb binds parameters by position, so they are added in placeholder order, and @f5 is
        ' added only when the statement has its placeholder.
        Try
            cmd.Parameters.AddWithValue("@f1", tb_FirstName.Text)
            cmd.Parameters.AddWithValue("@f2", tb_LastName.Text)
            cmd.Parameters.AddWithValue("@f3", tb_Description.Text)
            cmd.Parameters.AddWithValue("@f4", tb_DoB.Text)
            If fup_Picture.HasFile Then
                cmd.Parameters.AddWithValue("@f5", "Pictures/" & filename)
            End If
            ' Stored as text: day/month/year, a space, then 24-hour time.
            cmd.Parameters.AddWithValue("@f6", Format(Now, "dd/MM/yyyy ") + Format(Now, "HH:mm:ss"))
            cmd.Parameters.AddWithValue("@f7", User.Identity.Name)
            cmd.ExecuteNonQuery()
        Finally
            cmd.Dispose()
            objConn.Close()
            objConn.Dispose()
        End Try

        ' Encoded so names containing spaces or & survive in the query string.
        Response.Redirect("Profile.aspx?TravellerName=" & Server.UrlEncode(User.Identity.Name))

    End Sub


End Class
