/*
 * Integration tests that run the whole program once per test. Each test empties the mailbox named
 * on the first line of users.txt under MAIL_ROOT and the Email folder, drops .eml files into the
 * mailbox's new folder, and writes row 1 of pos_002.hacienda plus a Conf.txt pointing at pos_002.
 * It then runs Module1.Main with the console redirected and checks the saved files and printed
 * text. A custom Console.In makes Main's ReadLine wait until the first tick has printed "Hora: ",
 * so one run corresponds to exactly one timer tick.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Text;
using System.Threading;
using MySql.Data.MySqlClient;
using Xunit;

namespace DownloadGmail.Tests
{
    // Needs the mail stand-ins running (bash stubs/servers/start-mail.sh) and MariaDB with the user pos.
    // The hacienda row is kept in the scratch database pos_002.
    public class DownloadGmailTests
    {
        private static readonly string raizCorreo = Environment.GetEnvironmentVariable("MAIL_ROOT") ?? "/var/mail-standin";

        private static string[] LoginBuzon()
        {
            // Splits the first line at its first space only, so the password part may itself
            // contain spaces.
            return File.ReadAllLines(Path.Combine(raizCorreo, "users.txt"))[0].Split(new[] { ' ' }, 2);
        }

        /// <summary>
        /// REPLACE overwrites any earlier row 1, so each test sets its own credentials. Conf.txt
        /// goes to the current directory because LeerConfiguracion opens it by a relative name.
        /// </summary>
        private static void PrepararHacienda(string usuario, string clave)
        {
            using (var cn = new MySqlConnection("server=localhost;user id=pos;password=pos;port=3306"))
            {
                cn.Open();
                new MySqlCommand("CREATE DATABASE IF NOT EXISTS pos_002; CREATE TABLE IF NOT EXISTS pos_002.hacienda " +
                    "(Id INT PRIMARY KEY, CorreoElectronicoRecepcion VARCHAR(100), ClaveCorreo VARCHAR(100))", cn).ExecuteNonQuery();
                var cmd = new MySqlCommand("REPLACE INTO pos_002.hacienda (Id, CorreoElectronicoRecepcion, ClaveCorreo) VALUES (1, @usuario, @clave)", cn);
                cmd.Parameters.AddWithValue("@usuario", usuario);
                cmd.Parameters.AddWithValue("@clave", clave);
                cmd.ExecuteNonQuery();
            }
            File.WriteAllLines(Path.Combine(Environment.CurrentDirectory, "Conf.txt"),
                new[] { "server=localhost;user id=pos;password=pos;database=pos_002;port=3306", "/tmp", "1" });
        }

        /// <summary>
        /// Builds a multipart/mixed message with a text part plus one base64 attachment per name,
        /// each holding "contenido " followed by its name. n is written into the minute of the Date
        /// header, so only 0 to 9 give a two-digit minute.
        /// </summary>
        private static void DejarCorreo(string buzon, int n, params string[] adjuntos)
        {
            var texto = new StringBuilder();
            texto.Append("From: proveedor" + n + "@example.com\r\nTo: recepcion@gmail.com\r\nSubject: Factura " + n + "\r\n");
            texto.Append("Date: Mon, 14 Dec 2026 10:0" + n + ":00 -0600\r\nMIME-Version: 1.0\r\nContent-Type: multipart/mixed; boundary=\"b\"\r\n\r\n");
            texto.Append("--b\r\nContent-Type: text/plain\r\n\r\nAdjuntos\r\n");
            foreach (string adjunto in adjuntos)
                texto.Append("--b\r\nContent-Type: application/octet-stream; name=\"" + adjunto + "\"\r\nContent-Disposition: attachment; filename=\"" + adjunto +
                    "\"\r\nContent-Transfer-Encoding: base64\r\n\r\n" + Convert.ToBase64String(Encoding.UTF8.GetBytes("contenido " + adjunto)) + "\r\n");
            texto.Append("--b--\r\n");
            File.WriteAllText(Path.Combine(buzon, "new", "prueba" + n + ".eml"), texto.ToString());
        }

        // Runs Module1.Main as the program does; its Console.ReadLine returns once the first tick has printed "Hora: ".
        private static string EjecutarPrograma()
        {
            var salida = new StringWriter();
            // The timer thread writes while the test thread polls, so writes go through a
            // synchronized wrapper and reads of the buffer are taken under a lock on it.
            TextWriter sincronizada = TextWriter.Synchronized(salida);
            TextWriter salidaAnterior = Console.Out;
            TextReader entradaAnterior = Console.In;
            Console.SetOut(sincronizada);
            Console.SetIn(new EsperaSalida(() => { lock (sincronizada) return salida.ToString().Contains("Hora: "); }));
            try
            {
                // Returns once EsperaSalida.ReadLine does, either after "Hora: " appears or after
                // 60 seconds.
                Module1.Main();
            }
            finally
            {
                // The console is restored even when Main throws, so later tests write to the real
                // output again.
                Console.SetOut(salidaAnterior);
                Console.SetIn(entradaAnterior);
            }
            lock (sincronizada)
                return salida.ToString();
        }

        private static string CarpetaEmail()
        {
            return Path.Combine(My.MyProject.Application.Info.DirectoryPath, "Email");
        }

        /// <summary>
        /// Clears both new and cur in the lower-cased user folder and deletes the Email folder, so
        /// files from an earlier test cannot satisfy this one's checks.
        /// </summary>
        private static string BuzonVacio(string usuario)
        {
            string buzon = Path.Combine(raizCorreo, "pop", usuario.ToLowerInvariant());
            foreach (string sub in new[] { "new", "cur" })
                foreach (string f in Directory.GetFiles(Path.Combine(buzon, sub)))
                    File.Delete(f);
            if (Directory.Exists(CarpetaEmail()))
                Directory.Delete(CarpetaEmail(), true);
            return buzon;
        }

        [Fact]
        public void DescargaLosXmlYPdfYBorraLosDemasAdjuntos()
        {
            string[] login = LoginBuzon();
            string buzon = BuzonVacio(login[0]);
            DejarCorreo(buzon, 1, "F001.xml", "F001.pdf");
            DejarCorreo(buzon, 2, "F002.xml", "F002.pdf", "notas.txt");
            PrepararHacienda(login[0], login[1]);

            string salida = EjecutarPrograma();

            // notas.txt must be gone because BorrarArchivos deletes every extension except .xml
            // and .pdf; names are sorted ordinally so the order is fixed.
            Assert.Equal(new[] { "F001.pdf", "F001.xml", "F002.pdf", "F002.xml" },
                Directory.GetFiles(CarpetaEmail()).Select(Path.GetFileName).OrderBy(f => f, StringComparer.Ordinal).ToArray());
            // Proves the base64 body was decoded and written as raw bytes.
            Assert.Equal("contenido F002.xml", File.ReadAllText(Path.Combine(CarpetaEmail(), "F002.xml")));
            Assert.Contains("proveedor2@example.com", salida);
            Assert.Contains("proveedor1@example.com", salida);
            Assert.Contains("Total Emails : 2", salida);
        }

        [Fact]
        public void ClaveIncorrectaNoDescargaNada()
        {
            string[] login = LoginBuzon();
            string buzon = BuzonVacio(login[0]);
            DejarCorreo(buzon, 1, "F001.xml");
            // A wrong password makes authentication fail, so DownloadEmail returns before saving
            // attachments or printing the table.
            PrepararHacienda(login[0], login[1] + "-mala");

            string salida = EjecutarPrograma();

            Assert.Contains("Las credenciales no son correctas", salida);
            Assert.DoesNotContain("Total Emails", salida);
            Assert.False(File.Exists(Path.Combine(CarpetaEmail(), "F001.xml")));
        }

        /// <summary>
        /// Makes Main's Console.ReadLine block until the given condition holds or 60 seconds pass,
        /// checking every 100 ms.
        /// </summary>
        private sealed class EsperaSalida : TextReader
        {
            private readonly Func<bool> listo;

            public EsperaSalida(Func<bool> listo)
            {
                this.listo = listo;
            }

            public override string ReadLine()
            {
                var reloj = Stopwatch.StartNew();
                while (!listo() && reloj.Elapsed < TimeSpan.FromSeconds(60))
                    Thread.Sleep(100);
                // An empty line is enough, since Main discards what it reads.
                return string.Empty;
            }
        }
    }
}
