' Stand-in for the host program's sign-in page (~/Login.aspx), which this project does not hold.
' It asks for the four codes that the sign-in keeps in the session, stores them there and opens the lab bill refund screen.
Namespace ASP
    Public Class login_aspx
        Inherits Page
        Implements IRequiresSessionState

        ''' <summary>The session keys the sign-in sets, with the sample database's codes as defaults.</summary>
        Private Shared ReadOnly Codes As String(,) = {{"UserCode", "ADMIN"}, {"HoCode", "H1"}, {"OutletCode", "OU1"}, {"CounterCode", "CN1"}}

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            If Request.HttpMethod = "POST" Then
                For i As Integer = 0 To Codes.GetLength(0) - 1
                    Session(Codes(i, 0)) = Request.Form(Codes(i, 0))
                Next
                Response.Redirect("~/OP/LabBillRefund.aspx")
            End If
        End Sub

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
            writer.Write("<!DOCTYPE html>" & vbCrLf & "<html><head><title>Sign in</title></head><body><h1>Sign in</h1><form method=""post"" action=""Login.aspx"">")
            For i As Integer = 0 To Codes.GetLength(0) - 1
                writer.Write("<p><label>{0} <input name=""{0}"" value=""{1}"" /></label></p>", Codes(i, 0), Codes(i, 1))
            Next
            writer.Write("<p><input type=""submit"" value=""Sign in"" /></p></form></body></html>")
        End Sub
    End Class
End Namespace
