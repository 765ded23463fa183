// Stand-in for the commercial Chilkat mail library (Chilkat.MailMan and Chilkat.Email), which no
// registry serves. It holds only the members inForm calls and hands the POP3 work on to MailKit.
// UnlockComponent is the library's licence unlock: this stand-in accepts no key.
using System;
using System.IO;
using System.Linq;
using MailKit.Net.Pop3;
using MailKit.Security;
using MimeKit;

namespace Chilkat
{
	public class MailMan : IDisposable
	{
		private Pop3Client client;

		public string MailHost { get; set; }
		public int MailPort { get; set; }
		public bool PopSsl { get; set; }
		public string PopUsername { get; set; }
		public string PopPassword { get; set; }
		public bool ImmediateDelete { get; set; } = true;

		public bool UnlockComponent(string unlockCode)
		{
			return false;
		}

		private Pop3Client Session()
		{
			if (client == null || !client.IsConnected)
			{
				client = new Pop3Client();
				client.Connect(MailHost, MailPort, PopSsl ? SecureSocketOptions.SslOnConnect : SecureSocketOptions.None);
				client.Authenticate(PopUsername ?? "", PopPassword ?? "");
			}
			return client;
		}

		// Number of messages in the mailbox.
		public int CheckMail()
		{
			return Session().Count;
		}

		// msgNum is the 1-based POP3 message number; only the headers are read.
		public Email FetchSingleHeader(int numBodyLines, int msgNum)
		{
			HeaderList headers = Session().GetMessageHeaders(msgNum - 1);
			return new Email(msgNum, new MimeMessage(headers));
		}

		public Email GetFullEmail(Email email)
		{
			return new Email(email.MessageNumber, Session().GetMessage(email.MessageNumber - 1));
		}

		// Marks the message; the server removes it when the session ends.
		public bool DeleteEmail(Email email)
		{
			Session().DeleteMessage(email.MessageNumber - 1);
			if (ImmediateDelete)
				Pop3EndSession();
			return true;
		}

		public bool Pop3EndSession()
		{
			if (client != null && client.IsConnected)
				client.Disconnect(true);
			return true;
		}

		public void Dispose()
		{
			if (client != null)
				client.Dispose();
			client = null;
		}
	}

	public class Email
	{
		private readonly MimeMessage message;
		internal int MessageNumber { get; private set; }

		internal Email(int messageNumber, MimeMessage message)
		{
			MessageNumber = messageNumber;
			this.message = message;
		}

		public string Subject
		{
			get { return message.Subject ?? ""; }
		}

		private MimePart[] Attachments()
		{
			return message.Attachments.OfType<MimePart>().ToArray();
		}

		public int NumAttachments
		{
			get { return Attachments().Length; }
		}

		// index is 0-based.
		public string GetAttachmentFilename(int index)
		{
			return Attachments()[index].FileName;
		}

		public bool SaveAttachedFile(int index, string dirPath)
		{
			MimePart part = Attachments()[index];
			using (FileStream stream = File.Create(Path.Combine(dirPath, Path.GetFileName(part.FileName))))
				part.Content.DecodeTo(stream);
			return true;
		}
	}
}
