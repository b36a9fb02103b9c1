' Stand-in for the AjaxControlToolkit package, which no registry here serves: only the two
' controls that the site's pages use, with the members their markup sets.
Imports System.Web.UI

Namespace AjaxControlToolkit

    ''' <summary>The toolkit's script manager is a plain ScriptManager here.</summary>
    Public Class ToolkitScriptManager
        Inherits ScriptManager
    End Class

    ''' <summary>Turns the text box named by TargetControlID into the browser's own date picker.</summary>
    Public Class CalendarExtender
        Inherits Control

        Public Property TargetControlID As String

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
            Dim target As Control = NamingContainer.FindControl(TargetControlID)
            writer.Write("<script>document.getElementById('" & target.ClientID & "').type='date';</script>")
        End Sub
    End Class

End Namespace
