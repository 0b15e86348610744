' Stands in for Microsoft Outlook as the program drives it through Microsoft.Office.Interop.Outlook
' (Member Emails): Application.CreateItem gives a MailItem; Send writes the mail (headers, body and
' attachment names) as one text file into the outbox folder named by the environment variable
' WELNOVIA_OUTBOX_FOLDER (default: the folder WelnoVia/Outbox under the temp folder). Not COM:
' CreateObject("Outlook.Application") finds Application through its ProgId attribute, and New makes one.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Outlook

    <ProgId("Outlook.Application")>
    Public Class Application

        Public Function CreateItem(ItemType As OlItemType) As Object
            Select Case ItemType
                Case OlItemType.olMailItem
                    Return New MailItem()
            End Select
            Throw New COMException("The operation failed.")
        End Function

    End Class

    Public Enum OlItemType
        olMailItem = 0
    End Enum

    Public Enum OlBodyFormat
        olFormatHTML = 2
    End Enum

    Public Enum OlAttachmentType
        olByValue = 1
    End Enum

    Public Class MailItem
        Friend Const OutboxFolderSetting As String = "WELNOVIA_OUTBOX_FOLDER"
        Private Shared _Sent As Integer
        Private ReadOnly _Attachments As New Attachments()

        Public Property [To] As String = ""
        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public Property BodyFormat As OlBodyFormat

        Public ReadOnly Property Attachments As Attachments
            Get
                Return _Attachments
            End Get
        End Property

        ''' <summary>The outbox folder (made if missing): WELNOVIA_OUTBOX_FOLDER, or WelnoVia/Outbox under the temp folder.</summary>
        Friend Shared Function OutboxFolder() As String
            Dim Folder As String = Environment.GetEnvironmentVariable(OutboxFolderSetting)
            If String.IsNullOrEmpty(Folder) Then Folder = Path.Combine(Path.GetTempPath(), "WelnoVia", "Outbox")
            Directory.CreateDirectory(Folder)
            Return Folder
        End Function

        ''' <summary>
        ''' Writes the mail as "mail-yyyyMMdd-HHmmss-fff-n.txt" in the outbox folder: header lines
        ''' (Date, To, Subject, Body-Format, one Attachment line each), an empty line, then the body.
        ''' Like Outlook, refuses a mail with no recipient.
        ''' </summary>
        Public Sub Send()
            If String.IsNullOrWhiteSpace([To]) Then
                Throw New COMException("There must be at least one name or contact group in the To, Cc, or Bcc box.")
            End If
            Dim Mail As New StringBuilder()
            Mail.Append("Date: ").Append(DateTime.UtcNow.ToString("R")).Append(Environment.NewLine)
            Mail.Append("To: ").Append([To]).Append(Environment.NewLine)
            Mail.Append("Subject: ").Append(Subject).Append(Environment.NewLine)
            Mail.Append("Body-Format: ").Append(BodyFormat.ToString()).Append(Environment.NewLine)
            For Each Item In _Attachments.List
                Mail.Append("Attachment: ").Append(Item.FileName).Append(" (").Append(Item.PathName).Append(")").Append(Environment.NewLine)
            Next
            Mail.Append(Environment.NewLine)
            Mail.Append(Body)
            Dim Folder As String = OutboxFolder()
            Dim Number As Integer = Threading.Interlocked.Increment(_Sent)
            Dim Target As String = Path.Combine(Folder, "mail-" & DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & Number & ".txt")
            File.WriteAllText(Target, Mail.ToString(), New UTF8Encoding(False))
        End Sub
    End Class

    Public Class Attachments
        Friend ReadOnly List As New List(Of Attachment)

        ''' <summary>Attaches the file at Source (it must exist); Position is kept.</summary>
        Public Function Add(Source As Object, Optional Type As Object = Nothing, Optional Position As Object = Nothing) As Attachment
            Dim FilePath As String = CStr(Source)
            If Not File.Exists(FilePath) Then
                Throw New COMException("Cannot find this file. Verify the path and file name are correct.")
            End If
            Dim Item As New Attachment(Path.GetFileName(FilePath), Path.GetFullPath(FilePath), Position)
            List.Add(Item)
            Return Item
        End Function
    End Class

    Public Class Attachment
        Friend ReadOnly FileName As String
        Friend ReadOnly PathName As String
        Friend ReadOnly Position As Object

        Friend Sub New(FileName As String, PathName As String, Position As Object)
            Me.FileName = FileName
            Me.PathName = PathName
            Me.Position = Position
        End Sub
    End Class

End Namespace
