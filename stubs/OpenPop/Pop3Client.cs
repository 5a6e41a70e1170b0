// Stand-in for OpenPop.NET's OpenPop.Pop3.Pop3Client: only the members that are called
// (Connect, Authenticate, GetMessageCount, GetMessage, Disconnect, Dispose).
// The POP3 work is handed on to MailKit's Pop3Client.
using System;
using MailKit.Security;

namespace OpenPop.Pop3
{
    public class Pop3Client : IDisposable
    {
        private readonly MailKit.Net.Pop3.Pop3Client cliente = new MailKit.Net.Pop3.Pop3Client();

        public Pop3Client()
        {
        }

        /// <summary>Conecta al servidor POP3; con useSsl la conexión es TLS desde el inicio.</summary>
        public void Connect(string hostname, int port, bool useSsl)
        {
            cliente.Connect(hostname, port, useSsl ? SecureSocketOptions.SslOnConnect : SecureSocketOptions.None);
        }

        public void Authenticate(string username, string password)
        {
            cliente.Authenticate(username, password);
        }

        public int GetMessageCount()
        {
            return cliente.Count;
        }

        /// <summary>Descarga el mensaje número messageNumber (el primero es 1).</summary>
        public OpenPop.Mime.Message GetMessage(int messageNumber)
        {
            return new OpenPop.Mime.Message(cliente.GetMessage(messageNumber - 1));
        }

        /// <summary>Envía QUIT y cierra la conexión; no hace nada si no hay conexión.</summary>
        public void Disconnect()
        {
            if (cliente.IsConnected)
                cliente.Disconnect(true);
        }

        public void Dispose()
        {
            Disconnect();
            cliente.Dispose();
        }
    }
}
