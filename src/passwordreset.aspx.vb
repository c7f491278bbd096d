' Shows password reset statistics to administrators. On the first load it checks the session, adds
' styling, sends non-administrators to an error page, then fills seven labels from one statistics
' query. Postbacks repeat none of these steps.
Imports Passwordstate

Public Class admin_passwordreset
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not Page.IsPostBack Then

            Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

            litHead.Text = Environment.NewLine + Common.ReturnCSSStyling()

            ' Passing True ends the response, so PopulateFields never runs for non-administrators.
            If Session("UserIsAdministrator") = False Then
                Response.Redirect("/error/nonsecurityadmin.aspx", True)
            End If

            PopulateFields()

        End If

    End Sub


    Public Sub PopulateFields()

        Dim Data As DataTable

        Data = Common.QueryPasswordResetStatistics


        ' Each row overwrites the same labels, so the last row wins. With no rows the labels keep
        ' their markup text.
        For Each R As DataRow In Data.Rows

            ' A DBNull count converts to an empty string and is shown as 0.
            If R("Users").ToString = "" Then
                Me.UsersLabel.Text = "0"
            Else
                Me.UsersLabel.Text = R("Users").ToString
            End If

            If R("EnrolledUsers").ToString = "" Then
                Me.EnrolledUsers.Text = "0"
            Else
                Me.EnrolledUsers.Text = R("EnrolledUsers").ToString
            End If

            If R("PortalUnlocks").ToString = "" Then
                Me.PortalUnlocks.Text = "0"
            Else
                Me.PortalUnlocks.Text = R("PortalUnlocks").ToString
            End If

            If R("AdminUnlocks").ToString = "" Then
                Me.AdminUnlocks.Text = "0"
            Else
                Me.AdminUnlocks.Text = R("AdminUnlocks").ToString
            End If

            If R("PortalResets").ToString = "" Then
                Me.PortalResets.Text = "0"
            Else
                Me.PortalResets.Text = R("PortalResets").ToString
            End If

            If R("AdminResets").ToString = "" Then
                Me.AdminResets.Text = "0"
            Else
                Me.AdminResets.Text = R("AdminResets").ToString
            End If

            If R("AuditEvents").ToString = "" Then
                Me.AuditEventsLabel.Text = "0"
            Else
                Me.AuditEventsLabel.Text = R("AuditEvents").ToString
            End If

        Next

        ' This is reached only if the loop finishes without an exception.
        Data.Dispose()

    End Sub

End Class
