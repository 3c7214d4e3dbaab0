' On load, this builds one email with a fixed recipient, subject and body, and sends it through a
' named Pocket Outlook account.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports Microsoft.VisualBasic
Imports Microsoft.WindowsMobile.PocketOutlook


Public Class FormSentMail

    Private Sub FormSentMail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim msg As EmailMessage = New EmailMessage()

        Dim recip As Recipient = New Microsoft.WindowsMobile.PocketOutlook.Recipient("me", "testuser@mail.example")

        msg.To.Add(recip)

        msg.Subject = "BBB"

        msg.BodyText = "TestTest XXXXX"

        ' The argument is the account name that Pocket Outlook sends through.
        msg.Send("mailaccount.example")
    End Sub


End Class
