' Stand-in for the device mail, Microsoft.WindowsMobile.PocketOutlook, which exists only on
' Windows Mobile. Send writes the message as a text file into the folder "outbox" beside the
' program.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Namespace Microsoft.WindowsMobile.PocketOutlook

    Public Class Recipient
        Public ReadOnly Name As String
        Public ReadOnly Address As String

        Public Sub New(ByVal name As String, ByVal address As String)
            Me.Name = name
            Me.Address = address
        End Sub
    End Class

    Public Class EmailMessage
        Public ReadOnly [To] As New List(Of Recipient)
        Public Property Subject() As String = ""
        Public Property BodyText() As String = ""

        Public Sub Send(ByVal account As String)
            Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "outbox")
            Directory.CreateDirectory(folder)
            Dim text As New StringBuilder
            text.AppendLine("Account: " & account)
            For Each r As Recipient In [To]
                text.AppendLine("To: " & r.Name & " <" & r.Address & ">")
            Next
            text.AppendLine("Subject: " & Subject)
            text.AppendLine()
            text.Append(BodyText)
            File.WriteAllText(Path.Combine(folder, DateTime.Now.ToString("yyyyMMddHHmmssfff") & ".eml"), text.ToString(), Encoding.UTF8)
        End Sub
    End Class
End Namespace
