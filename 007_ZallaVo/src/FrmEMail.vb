Option Strict Off
Option Explicit On
Imports System.Configuration
Imports System.Net.Configuration
Imports System.Net.Mail
' The mail form opened after a report is exported: it mails goSvr.SendMailFile as an attachment.
' Delivery follows system.net/mailSettings in ZallaVo.exe.config (a pickup folder).
Public Class FrmEMail
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        Me.txtTo = New System.Windows.Forms.TextBox With {.Location = New Point(80, 12), .Width = 300}
        ' The subject and the attachment label read Constant.goSvr while the form is built, so
        ' RptId and SendMailFile must be set before New.
        Me.txtSubject = New System.Windows.Forms.TextBox With {.Location = New Point(80, 40), .Width = 300, .Text = "Report " & Constant.goSvr.RptId}
        Me.txtBody = New System.Windows.Forms.TextBox With {.Location = New Point(80, 68), .Size = New Size(300, 100), .Multiline = True}
        Me.btnSend = New System.Windows.Forms.Button With {.Text = "&Send", .Location = New Point(224, 200)}
        ' On a form shown modally, a button with DialogResult Cancel closes it without a click
        ' handler.
        Me.btnCancel = New System.Windows.Forms.Button With {.Text = "&Cancel", .Location = New Point(305, 200), .DialogResult = DialogResult.Cancel}
        Me.Controls.AddRange(New Control() {New Label With {.Text = "To:", .Location = New Point(12, 15), .AutoSize = True}, Me.txtTo, _
            New Label With {.Text = "Subject:", .Location = New Point(12, 43), .AutoSize = True}, Me.txtSubject, _
            New Label With {.Text = "Message:", .Location = New Point(12, 71), .AutoSize = True}, Me.txtBody, _
            New Label With {.Text = "Attachment: " & IO.Path.GetFileName(Constant.goSvr.SendMailFile), .Location = New Point(80, 176), .AutoSize = True}, _
            Me.btnSend, Me.btnCancel})
        Me.ClientSize = New Size(395, 235)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        ' With these two settings, Enter clicks Send and Escape clicks Cancel.
        Me.AcceptButton = Me.btnSend
        Me.CancelButton = Me.btnCancel
        Me.Text = "E-Mail Report"
    End Sub

    Private Sub btnSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' Only the recipient is checked. The subject and message may be left empty.
        If Trim(txtTo.Text) = "" Then
            MsgBox("Enter the address to send to")
            Exit Sub
        End If
        ' settings.From is also the sender address used for the message below.
        Dim settings As SmtpSection = ConfigurationManager.GetSection("system.net/mailSettings/smtp")
        Dim client As New SmtpClient
        ' Mono's client does not take the delivery method from the config file, so it is set here.
        If settings.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory Then
            client.DeliveryMethod = settings.DeliveryMethod
            client.PickupDirectoryLocation = settings.SpecifiedPickupDirectory.PickupDirectoryLocation
            ' CreateDirectory creates the folder and any missing parents, and does nothing if the
            ' folder already exists, so the pickup write always has a folder.
            IO.Directory.CreateDirectory(client.PickupDirectoryLocation)
        End If
        ' The message is disposed before the form closes, so the caller can delete the file.
        Using message As New MailMessage(settings.From, Trim(txtTo.Text))
            message.Subject = txtSubject.Text
            message.Body = txtBody.Text
            message.Attachments.Add(New Attachment(Constant.goSvr.SendMailFile))
            ' If Send throws, Using still disposes the message and DialogResult is never set, so
            ' the form stays open.
            client.Send(message)
        End Using
        ' Setting DialogResult closes the modal form and returns OK to the caller of ShowDialog.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
