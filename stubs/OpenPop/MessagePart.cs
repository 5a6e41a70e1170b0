// Stand-in for OpenPop.NET's OpenPop.Mime.MessagePart: only FileName, ContentType, ContentId and Body are called.
// The decoding of the part's content is done by MimeKit.
using System.IO;
using MimeKit;

namespace OpenPop.Mime
{
    public class MessagePart
    {
        private readonly MimeEntity parte;

        public MessagePart(MimeEntity parte)
        {
            this.parte = parte;
        }

        public string FileName
        {
            get
            {
                // Sin nombre devuelve "", que los llamadores descartan.
                return parte.ContentDisposition?.FileName ?? parte.ContentType.Name ?? string.Empty;
            }
        }

        public System.Net.Mime.ContentType ContentType
        {
            get { return new System.Net.Mime.ContentType(parte.ContentType.MimeType); }
        }

        public string ContentId
        {
            get { return parte.ContentId; }
        }

        /// <summary>El contenido de la parte ya decodificado (base64 / quoted-printable).</summary>
        public byte[] Body
        {
            get
            {
                using (var memoria = new MemoryStream())
                {
                    if (parte is MimePart mp)
                        mp.Content?.DecodeTo(memoria);
                    else if (parte is MimeKit.MessagePart adjunto)
                        adjunto.Message?.WriteTo(memoria);
                    return memoria.ToArray();
                }
            }
        }
    }
}
