/*
 * Shows a dialog that mails the file named by Constant.goSvr.SendMailFile as an attachment. The
 * constructor fills the attachment label and a default subject from goSvr. Send reads the smtp
 * section of the application config, builds a client from it and sends the message. The dialog
 * closes with OK only after the send, while Cancel closes it with Cancel.
 */
using System;
using System.Configuration;
using System.IO;
using System.Net.Configuration;
using System.Net.Mail;
using System.Windows.Forms;

namespace Cube
{
	/// <summary>
	/// Mails the exported report file named by goSvr.SendMailFile as an attachment. Delivery
	/// follows system.net/mailSettings in Cube.exe.config (a pickup folder).
	/// </summary>
	public class FrmEMail : Form
	{
		private Label lblTo;
		private TextBox txtTo;
		private Label lblSubject;
		private TextBox txtSubject;
		private Label lblBody;
		private TextBox txtBody;
		private Label lblAttachment;
		private Button btnSend;
		private Button btnCancel;

		public FrmEMail()
		{
			InitializeComponent();
			// Path.GetFileName shows just the file name, without its folder.
			lblAttachment.Text = "Attachment: " + Path.GetFileName(Constant.goSvr.SendMailFile);
			txtSubject.Text = "Report " + Constant.goSvr.RptId;
		}

		private void InitializeComponent()
		{
			lblTo = new Label { Name = "lblTo", Text = "To:", Location = new System.Drawing.Point(12, 15), AutoSize = true };
			txtTo = new TextBox { Name = "txtTo", Location = new System.Drawing.Point(80, 12), Width = 300 };
			lblSubject = new Label { Name = "lblSubject", Text = "Subject:", Location = new System.Drawing.Point(12, 43), AutoSize = true };
			txtSubject = new TextBox { Name = "txtSubject", Location = new System.Drawing.Point(80, 40), Width = 300 };
			lblBody = new Label { Name = "lblBody", Text = "Message:", Location = new System.Drawing.Point(12, 71), AutoSize = true };
			txtBody = new TextBox { Name = "txtBody", Location = new System.Drawing.Point(80, 68), Size = new System.Drawing.Size(300, 100), Multiline = true };
			lblAttachment = new Label { Name = "lblAttachment", Location = new System.Drawing.Point(80, 176), AutoSize = true };
			btnSend = new Button { Name = "btnSend", Text = "&Send", Location = new System.Drawing.Point(224, 200) };
			btnCancel = new Button { Name = "btnCancel", Text = "&Cancel", Location = new System.Drawing.Point(305, 200), DialogResult = DialogResult.Cancel };
			btnSend.Click += new EventHandler(btnSend_Click);
			Controls.AddRange(new Control[] { lblTo, txtTo, lblSubject, txtSubject, lblBody, txtBody, lblAttachment, btnSend, btnCancel });
			Name = "FrmEMail";
			Text = "E-Mail Report";
			ClientSize = new System.Drawing.Size(395, 235);
			FormBorderStyle = FormBorderStyle.FixedDialog;
			StartPosition = FormStartPosition.CenterParent;
			AcceptButton = btnSend;
			CancelButton = btnCancel;
		}

		private void btnSend_Click(object sender, EventArgs e)
		{
			// Only the recipient is checked; an empty subject or body is sent as it is.
			if (txtTo.Text.Trim() == "")
			{
				MessageBox.Show("Enter the address to send to", Text);
				return;
			}
			SmtpSection settings = (SmtpSection)ConfigurationManager.GetSection("system.net/mailSettings/smtp");
			SmtpClient client = new SmtpClient();
			// Mono's client does not take the delivery method from the config file, so it is set here.
			if (settings.DeliveryMethod == SmtpDeliveryMethod.SpecifiedPickupDirectory)
			{
				client.DeliveryMethod = settings.DeliveryMethod;
				client.PickupDirectoryLocation = settings.SpecifiedPickupDirectory.PickupDirectoryLocation;
				// CreateDirectory does nothing when the folder already exists, so the pickup
				// folder is in place before Send writes to it.
				Directory.CreateDirectory(client.PickupDirectoryLocation);
			}
			// The message is disposed before the form closes, so the caller can delete the file.
			using (MailMessage message = new MailMessage(settings.From, txtTo.Text.Trim()))
			{
				message.Subject = txtSubject.Text;
				message.Body = txtBody.Text;
				message.Attachments.Add(new Attachment(Constant.goSvr.SendMailFile));
				// If Send throws, the exception leaves the handler before DialogResult and Close
				// are reached, so the dialog stays open.
				client.Send(message);
			}
			DialogResult = DialogResult.OK;
			Close();
		}
	}
}
