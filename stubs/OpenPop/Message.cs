// Stand-in for OpenPop.NET's OpenPop.Mime.Message: only Headers and FindAllAttachments are called.
// The MIME parsing is done by MimeKit.
using System.Collections.Generic;
using MimeKit;

namespace OpenPop.Mime
{
    public class Message
    {
        private readonly MimeMessage mensaje;

        public Message(MimeMessage mensaje)
        {
            this.mensaje = mensaje;
            Headers = new OpenPop.Mime.Header.MessageHeader(mensaje);
        }

        public OpenPop.Mime.Header.MessageHeader Headers { get; }

        /// <summary>Todas las partes que son adjuntos: las marcadas como attachment y las que traen nombre de archivo.</summary>
        public List<MessagePart> FindAllAttachments()
        {
            var adjuntos = new List<MessagePart>();
            foreach (MimeEntity parte in mensaje.BodyParts)
            {
                if (parte.IsAttachment || (parte is MimePart mp && mp.FileName != null))
                    adjuntos.Add(new MessagePart(parte));
            }
            return adjuntos;
        }
    }
}
