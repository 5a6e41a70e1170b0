// Stand-in for OpenPop.NET's OpenPop.Mime.Header.MessageHeader and RfcMailAddress:
// only From.Address, Subject, DateSent and Date are called. Values come from MimeKit's parsed headers.
using System;
using System.Linq;
using MimeKit;

namespace OpenPop.Mime.Header
{
    public class MessageHeader
    {
        public MessageHeader(MimeMessage mensaje)
        {
            MailboxAddress remitente = mensaje.From.Mailboxes.FirstOrDefault();
            From = remitente == null ? null : new RfcMailAddress(remitente.Address, remitente.Name);
            Subject = mensaje.Subject;
            Date = mensaje.Headers[HeaderId.Date];
            DateSent = mensaje.Date.UtcDateTime;
        }

        public RfcMailAddress From { get; }

        public string Subject { get; }

        /// <summary>La cabecera Date tal como viene en el mensaje.</summary>
        public string Date { get; }

        /// <summary>La cabecera Date leída como fecha, en UTC.</summary>
        public DateTime DateSent { get; }
    }

    public class RfcMailAddress
    {
        public RfcMailAddress(string address, string displayName)
        {
            Address = address;
            DisplayName = displayName;
        }

        public string Address { get; }

        public string DisplayName { get; }

        public override string ToString()
        {
            return string.IsNullOrEmpty(DisplayName) ? Address : DisplayName + " <" + Address + ">";
        }
    }
}
