Imports System.IO

''' <summary>The feed and the browsing pages, as an anonymous visitor sees them.</summary>
<Collection("site")>
Public Class BrowsingTests
    ''' <summary>
    ''' One SiteFixture serves every test in the "site" collection, so all of them share one running
    ''' site and one database, and the collection's tests do not run in parallel.
    ''' </summary>
    Private ReadOnly site As SiteFixture

    Public Sub New(fixture As SiteFixture)
        site = fixture
    End Sub

    <Fact>
    Public Sub Rss_lists_the_first_five_photos()
        ' A fresh client carries no cookies, so the feed is fetched as an anonymous visitor.
        Dim answer = site.NewClient().GetAsync(site.BaseUrl & "RSS.aspx").Result
        Assert.Equal("application/rss+xml", answer.Content.Headers.ContentType.MediaType)
        Dim feed = XDocument.Load(answer.Content.ReadAsStreamAsync().Result)
        ' The axis query collects item elements at any depth, and Assert.Equal on sequences checks
        ' both count and order, so the feed must hold exactly these five titles in this order.
        Assert.Equal({"Sunrise over the bay", "Old harbour", "Glacier trail", "Dunes at noon", "Night market"},
                     feed...<item>.<title>.Select(Function(title) title.Value))
    End Sub

    <Fact>
    Public Sub Home_shows_photos_tags_and_travellers_in_the_layout()
        Dim page = site.Read(site.NewClient(), "Default.aspx")
        ' The ctl00_ prefix is the master page's naming container, so this ID shows the page was
        ' rendered inside the layout.
        Assert.Contains("ctl00_NavigationMenu", page)
        Assert.Contains("Valley fog", page)
        Assert.Contains("PhotoViewedbyTag.aspx?Tag=Mountain", page)
        Assert.Contains("Profile.aspx?TravellerName=carol", page)
    End Sub

    <Fact>
    Public Sub Tag_page_shows_that_tags_photos_alone()
        Dim page = site.Read(site.NewClient(), "PhotoViewedbyTag.aspx?Tag=City")
        Assert.Contains("Old harbour", page)
        Assert.Contains("Night market", page)
        Assert.DoesNotContain("Glacier trail", page)
        Assert.DoesNotContain("Sunrise over the bay", page)
        ' An unknown tag must not fall back to listing other tags' photos.
        Assert.DoesNotContain("Old harbour", site.Read(site.NewClient(), "PhotoViewedbyTag.aspx?Tag=Nowhere"))
    End Sub

    <Fact>
    Public Sub Profile_shows_details_and_photos_without_the_owners_buttons()
        Dim page = site.Read(site.NewClient(), "Profile.aspx?TravellerName=alice")
        Assert.Contains("Martin", page)
        Assert.Contains("1990-04-12", page)
        Assert.Contains("Summit cairn", page)
        Assert.DoesNotContain("Old harbour", page)
        Assert.DoesNotContain("btn_editProfile", page)
        Assert.DoesNotContain("btn_changePassword", page)
        ' Without a TravellerName the page still must not offer the owner's edit button.
        Assert.DoesNotContain("btn_editProfile", site.Read(site.NewClient(), "Profile.aspx"))
        Assert.DoesNotContain("Martin", site.Read(site.NewClient(), "Profile.aspx?TravellerName=nobody"))
    End Sub

    <Fact>
    Public Sub All_travellers_lists_each_traveller()
        Dim page = site.Read(site.NewClient(), "showalluser.aspx")
        For Each traveller In {"alice", "bob", "carol"}
            Assert.Contains("Profile.aspx?TravellerName=" & traveller, page)
        Next
    End Sub

    <Fact>
    Public Sub Photo_list_shows_every_photo()
        Dim page = site.Read(site.NewClient(), "Photolist.aspx")
        For Each photo In {"Sunrise over the bay", "Old harbour", "Glacier trail", "Dunes at noon", "Night market", "Summit cairn", "Rock pools", "Valley fog"}
            Assert.Contains(photo, page)
        Next
    End Sub
End Class

''' <summary>Signing in, the owner's pages and adding a photo.</summary>
<Collection("site")>
Public Class MemberTests
    Private ReadOnly site As SiteFixture

    Public Sub New(fixture As SiteFixture)
        site = fixture
    End Sub

    <Fact>
    Public Sub Sign_in_takes_the_right_password_only()
        ' Each attempt uses its own client, so a cookie from the good sign-in cannot make the bad
        ' one look signed in; "Log Out" on the landing page is taken as the sign of a session.
        Assert.Contains("Log Out", site.SignIn(site.NewClient(), "alice", "alice#pass"))
        Assert.DoesNotContain("Log Out", site.SignIn(site.NewClient(), "alice", "wrong#pass"))
    End Sub

    <Fact>
    Public Sub Owner_alone_sees_the_profile_buttons()
        Dim client = site.NewClient()
        ' The client's cookie container keeps the sign-in cookie, so the reads below are made as
        ' alice.
        site.SignIn(client, "alice", "alice#pass")
        Assert.Contains("btn_changePassword", site.Read(client, "Profile.aspx?TravellerName=alice"))
        ' Signed in as alice but viewing bob's profile, the owner's buttons must stay hidden.
        Assert.DoesNotContain("btn_editProfile", site.Read(client, "Profile.aspx?TravellerName=bob"))
    End Sub

    <Fact>
    Public Sub Member_pages_send_anonymous_visitors_to_sign_in()
        For Each page In {"editProfile.aspx", "ChangePassword.aspx", "AddPhoto.aspx"}
            Dim answer = site.NewClient().GetAsync(site.BaseUrl & page).Result
            ' The client follows the redirect, so the final request URI is the login page carrying
            ' the ReturnUrl.
            Assert.Contains("/Login.aspx?ReturnUrl=", answer.RequestMessage.RequestUri.ToString())
        Next
    End Sub

    <Fact>
    Public Sub Edit_profile_shows_saves_and_keeps_the_picture()
        Dim client = site.NewClient()
        site.SignIn(client, "bob", "bob#pass1")
        Dim form = site.Read(client, "editProfile.aspx")
        Assert.Contains("value=""Keller""", form)
        Assert.Contains("value=""1985-11-03""", form)
        Dim fields As New Dictionary(Of String, String) From {
            {"tb_FirstName", "Robert"}, {"tb_LastName", "Keller"}, {"tb_DoB", "1985-11-04"}, {"tb_Description", "Trains."}, {"btn_Save", "Save"}}

        ' Three bytes stand in for the picture; the page stores the upload whatever its content
        ' is, and the answer is the page reached after the redirect.
        Dim answer = site.Submit(client, "editProfile.aspx", fields, {1, 2, 3})
        Assert.EndsWith("Profile.aspx?TravellerName=bob", answer.RequestMessage.RequestUri.ToString())
        Dim profile = answer.Content.ReadAsStringAsync().Result
        ' Matches a file name built from a default-format GUID: 36 lowercase hex digits and
        ' hyphens.
        Dim picture = Text.RegularExpressions.Regex.Match(profile, "Pictures/[0-9a-f-]{36}\.jpg").Value
        Assert.True(File.Exists(Path.Combine(site.Root, "src", picture)))
        Assert.Contains("Robert", profile)
        Assert.Contains(Format(Now, "dd/MM/yyyy"), profile)

        fields("tb_FirstName") = "Bobby"
        ' This second save sends no picture, and the profile must still show the file saved by the
        ' first.
        profile = site.Submit(client, "editProfile.aspx", fields).Content.ReadAsStringAsync().Result
        Assert.Contains("Bobby", profile)
        Assert.Contains(picture, profile)
    End Sub

    <Fact>
    Public Sub Changed_password_replaces_the_old_one()
        Dim client = site.NewClient()
        site.SignIn(client, "carol", "carol#pass")
        Dim prefix = "ChangePassword1$ChangePasswordContainerID$"
        Dim page = site.Submit(client, "ChangePassword.aspx", New Dictionary(Of String, String) From {
            {prefix & "CurrentPassword", "carol#pass"}, {prefix & "NewPassword", "carol#new1"},
            {prefix & "ConfirmNewPassword", "carol#new1"}, {prefix & "ChangePasswordPushButton", "Change Password"}})
        Assert.Contains("Your password has been changed", page.Content.ReadAsStringAsync().Result)
        ' The password change persists in the shared database, so afterwards only the new password
        ' signs carol in.
        Assert.Contains("Log Out", site.SignIn(site.NewClient(), "carol", "carol#new1"))
        Assert.DoesNotContain("Log Out", site.SignIn(site.NewClient(), "carol", "carol#pass"))
    End Sub

    <Fact>
    Public Sub Added_photo_shows_on_its_tag_page_and_needs_a_file()
        Dim client = site.NewClient()
        site.SignIn(client, "alice", "alice#pass")
        Assert.Contains("AddPhoto.aspx?Tag=Beach", site.Read(client, "PhotoViewedbyTag.aspx?Tag=Beach"))
        Assert.Contains("value=""Beach""", site.Read(client, "AddPhoto.aspx?Tag=Beach"))
        Dim fields As New Dictionary(Of String, String) From {{"tb_PhotoName", "No file"}, {"tb_Tag", "Beach"}, {"btn_Save", "Save"}}
        ' Posting without a file must show the page's message and insert no row, which the
        ' Photolist check below confirms.
        Assert.Contains("Choose a picture", site.Submit(client, "AddPhoto.aspx?Tag=Beach", fields).Content.ReadAsStringAsync().Result)
        Assert.DoesNotContain("No file", site.Read(client, "Photolist.aspx"))

        fields("tb_PhotoName") = "Tide line"
        Dim answer = site.Submit(client, "AddPhoto.aspx?Tag=Beach", fields, {1, 2, 3})
        ' With a file, the save redirects to the tag page of the posted tag, which then lists the
        ' new photo.
        Assert.EndsWith("PhotoViewedbyTag.aspx?Tag=Beach", answer.RequestMessage.RequestUri.ToString())
        Assert.Contains("Tide line", answer.Content.ReadAsStringAsync().Result)
    End Sub
End Class
