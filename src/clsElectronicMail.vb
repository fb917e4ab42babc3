' Wraps an SmtpClient and sends one message per SendEmail call. Each message is built from the
' stored sender, the semicolon-separated recipients, the subject and an optional attachment file.
' The server, port and credential setters push their values straight into the client, so a
' constructor must run first to create it. The other properties are only read at send time. Send
' failures are shown in a message box and reported as False rather than thrown.
Imports System
Imports System.Net.Mail
Imports System.Net
Imports System.IO


Public Class clsElectronicMail

    Private pSMTPServer As String   ' Defined SMTP Server Name
    Private pToAddr As String       ' Defined email recipient address
    Private pFromAddr As String     ' Defined email sender address
    Private pSubject As String      ' Defines the email subject
    Private pMsg As String          ' Defines the email message 
    Private pPort As Integer        ' Defined email port
    Private pCredUser As String     ' Defined user credentials 
    Private pCredPW As String       ' Defined pw credentials 
    Private pFileName As String     ' Tracks File Attachment for email    

    ''' <summary>
    ''' Created by every constructor. Only the four-argument constructor enables SSL and sets
    ''' credentials.
    ''' </summary>
    Private mailClient As System.Net.Mail.SmtpClient
    Private emailMsg As System.Net.Mail.MailMessage
    Private netAuth As System.Net.NetworkCredential

    Public Property SMTPServer() As String
        Get
            Return pSMTPServer
        End Get
        Set(ByVal value As String)
            pSMTPServer = value
            mailClient.Host = value
        End Set
    End Property

    Public Property ToAddr() As String
        Get
            Return pToAddr
        End Get
        Set(ByVal value As String)
            pToAddr = value
        End Set
    End Property

    Public Property FromAddr() As String
        Get
            Return pFromAddr
        End Get
        Set(ByVal value As String)
            pFromAddr = value
        End Set
    End Property

    Public Property Subject() As String
        Get
            Return pSubject
        End Get
        Set(ByVal value As String)
            pSubject = value
        End Set
    End Property

    Public Property Msg() As String
        Get
            Return pMsg
        End Get
        Set(ByVal value As String)
            pMsg = value
        End Set
    End Property

    ''' <summary>
    ''' The property is typed String but the value is kept as an Integer. The setter converts
    ''' implicitly, so a non-numeric value throws on assignment.
    ''' </summary>
    Public Property Port() As String
        Get
            Return pPort
        End Get
        Set(ByVal value As String)
            pPort = value
            mailClient.Port = pPort
        End Set
    End Property

    ''' <summary>
    ''' Both credential setters rebuild the NetworkCredential from the current user and password, so
    ''' setting both, in either order, ends with the full pair. Until then the missing part is
    ''' Nothing.
    ''' </summary>
    Public Property CredentialUser() As String
        Get
            Return pCredUser
        End Get
        Set(ByVal value As String)
            pCredUser = value
            mailClient.Credentials = New System.Net.NetworkCredential(pCredUser, pCredPW)
        End Set
    End Property

    Public Property CredentialPW() As String
        Get
            Return pCredPW
        End Get
        Set(ByVal value As String)
            pCredPW = value
            mailClient.Credentials = New System.Net.NetworkCredential(pCredUser, pCredPW)
        End Set
    End Property


    Public Property AttachmentFileName() As String
        Get
            Return pFileName
        End Get
        Set(ByVal value As String)
            pFileName = value
        End Set
    End Property

    Sub New()
        pFileName = ""
        mailClient = New SmtpClient
    End Sub

    ''' <summary>
    ''' The server passed to SmtpClient is assigned to Host again; SSL is enabled only in this
    ''' constructor.
    ''' </summary>
    Sub New(ByVal pServer As String, ByVal pCredUser As String, ByVal pCredPW As String, ByVal pPort As Integer)
        pFileName = ""
        ' Define credentials and create the mail client
        mailClient = New SmtpClient(pServer)
        netAuth = New System.Net.NetworkCredential(pCredUser, pCredPW)
        mailClient.Host = pServer
        mailClient.Port = pPort
        mailClient.EnableSsl = True
        mailClient.Credentials = netAuth
    End Sub

    Sub New(ByVal pServer As String)
        pFileName = ""
        mailClient = New SmtpClient(pServer)
    End Sub

    '  Sends the mail message to the mail client
    Public Function SendEmail(ByVal pMsg As String) As Boolean
        Dim FromAddress As MailAddress

        Dim mailAttachment As System.Net.Mail.Attachment = Nothing

        Try
            ' MailAddress throws on a Nothing, empty or malformed sender, and the general handler
            ' reports it.
            FromAddress = New MailAddress(pFromAddr)

            ' Empty entries are dropped, so doubled or trailing semicolons add no blank recipient.
            ' With no recipients at all, Send throws, and the general handler catches that as
            ' well.
            Dim ToAddresses As String() = ToAddr.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
            ' VB string comparison treats Nothing as "", so an unset file name also skips the
            ' attachment.
            If (pFileName <> "") Then
                mailAttachment = New System.Net.Mail.Attachment(pFileName)
            End If
            Using mailMsg As New MailMessage
                For Each strToAddress As String In ToAddresses
                    mailMsg.[To].Add(strToAddress)
                Next

                If mailAttachment IsNot Nothing Then
                    mailMsg.Attachments.Add(mailAttachment)
                End If
                mailMsg.From = FromAddress
                mailMsg.Subject = pSubject
                ' The body comes from the pMsg parameter, not from the Msg property, and a Nothing
                ' argument throws here.
                mailMsg.Body = pMsg.Trim

                mailClient.Send(mailMsg)
            End Using

        Catch smtpex As SmtpException
            ' SmtpException is caught first, so SMTP failures show a different caption from every
            ' other error.
            MsgBox(smtpex.Message, MsgBoxStyle.OkOnly, "Error 108")
            Return False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error 109")
            Return False
        Finally
            ' The message disposes an attachment it holds; this also releases one it never got.
            If mailAttachment IsNot Nothing Then mailAttachment.Dispose()
        End Try
        ' Reached only when Send returned without throwing.
        Return True

    End Function
End Class
