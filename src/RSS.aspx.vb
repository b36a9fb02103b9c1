Imports System.Data.OleDb
Imports System.Xml
Imports System.ServiceModel.Syndication
Imports System.Configuration
Public Class RSS
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Writes an RSS 2.0 feed straight into the response, one item per Photolist row, titled with
    ''' PhotoName.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Create the XML feed
        Response.ContentType = "application/rss+xml"

        Dim myFeed As New SyndicationFeed()
        myFeed.Title = SyndicationContent.CreatePlaintextContent("Mobile Standards Papers")
        myFeed.Description = SyndicationContent.CreatePlaintextContent("The five most recent articles added to the mobile standards website")

        myFeed.Links.Add(SyndicationLink.CreateSelfLink(New Uri(okURL("Photolist.aspx"))))
        myFeed.Language = "en-us"
        
        'Database connection using OLEDB
        Dim dbConn As New OleDbConnection(ConfigurationManager.ConnectionStrings("KOPConn").ConnectionString)
        dbConn.Open()
        Try
            'Database command
            Dim dbComm As OleDbCommand
                Dim dbSQL As String
            ' At most five items; an empty table yields a feed with no items.
            dbSQL = "SELECT TOP 5 * from Photolist"
            dbComm = New OleDbCommand(dbSQL, dbConn)
            'Execute the DataReader
            Dim dbReader As OleDbDataReader
            dbReader = dbComm.ExecuteReader

            'Temporary storage for the XML items to be added to the feed
            Dim myItems As New List(Of SyndicationItem)
            Dim tempItem As SyndicationItem

            'For each article build the XML item and add it to the feed
            While dbReader.Read = True
                tempItem = New SyndicationItem()

                ' Only the title is set on each item.
                tempItem.Title = mkRssTxt(dbReader("PhotoName"))
                myItems.Add(tempItem)

            End While
            dbReader.Close()
            'Add the XML items to the feed
            myFeed.Items = myItems
        Finally
            dbConn.Close()
        End Try

        ' The writer buffers its output; Close flushes it into the response, so without it the
        ' feed is cut short.
        Dim myXM As XmlWriter = xmlWriter.Create(Response.OutputStream)
        Dim myFormatter As New Rss20FeedFormatter(myFeed)
        myFormatter.WriteTo(myXM)
        myXM.Close()
    End Sub
    Private Function mkRssTxt(ByVal someString As String) As TextSyndicationContent
        Return SyndicationContent.CreatePlaintextContent(someString)

    End Function
    
    Private Function okURL(ByVal urlStr As String)
        Return Request.Url.GetLeftPart(UriPartial.Authority) & ResolveUrl(urlStr)
    End Function
End Class
