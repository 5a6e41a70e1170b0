/*
 * Runs an hourly job. It reads a MySQL connection string from Conf.txt and fetches a mailbox login
 * from row 1 of the hacienda table. It then downloads up to 550 messages from pop.gmail.com over
 * POP3 with SSL and saves their attachments into an Email folder beside the executable. Next it
 * prints a fixed-width summary table and deletes every saved file that is not .xml or .pdf. A
 * System.Timers.Timer started by Main drives each run through TimerElapsed, which must call
 * LeerConfiguracion, BuscarDatosGmail and DownloadEmail in that order because each fills static
 * fields the next reads: CadenaConexion, then UserGmail and Contracena.
 */
using System;
using System.Data;
using System.IO;
using System.Timers;
using Microsoft.VisualBasic;
using MySql.Data.MySqlClient;
using OpenPop.Pop3;

namespace DownloadGmail
{
    /// <summary>
    /// Holds the database settings and one shared connection as static state, so every caller in
    /// the process sees the values written by the last LeerConfiguracion and Conectar.
    /// </summary>
    static class ConexionDB
    {
        /// <summary>
        /// Replaced by a new object on every Conectar call, and BuscarDatosGmail runs its query on
        /// whichever object is here at that moment.
        /// </summary>
        public static MySqlConnection Conexion;
        public static string conexionMySQL = "";
        public static string rutaDirectorio = "";
        public static string terminal = "";
        /// <summary>
        /// The string Conectar opens. LeerConfiguracion sets it only when Conf.txt is read without
        /// error, so otherwise it keeps its previous value, which is empty before the first
        /// successful read.
        /// </summary>
        public static string CadenaConexion = "";

        /// <summary>
        /// Returns true only when the connection reports Open. Driver errors and any other
        /// exception are shown in a message box and turned into false rather than thrown.
        /// </summary>
        public static bool Conectar()
        {
            // The field is assigned before Open is tried, so after any Conectar call Desconectar
            // has an object to close and dispose, even when opening failed.
            Conexion = new MySqlConnection(CadenaConexion);
            try
            {
                Conexion.Open();
                if (Conexion.State == ConnectionState.Open)
                    return true;
                else
                    return false;
            }
            catch (MySqlException ex)
            {
                Interaction.MsgBox("NO PUDO ESTABLECER CONEXION CON LA BASE DE DATOS " + ex.Message);
                return false;
            }
            catch (Exception ex)
            {
                Interaction.MsgBox("Error inesperado: " + ex.Message);
                return false;
            }
        }

        /// <summary>
        /// Closes only an open connection and then disposes it, so calling it twice in a row, as
        /// BuscarDatosGmail does, is harmless. If Conectar never ran, Conexion is null, Dispose
        /// throws, and the catch reports that in a message box.
        /// </summary>
        public static void Desconectar()
        {
            try
            {
                if (Conexion != null && Conexion.State == ConnectionState.Open)
                    Conexion.Close();

                Conexion.Dispose();
            }
            catch (Exception ex)
            {
                Interaction.MsgBox("Error al desconectar: " + ex.Message);
            }
        }

        public static void LeerConfiguracion()
        {
            string filePath = "Conf.txt";

            try
            {
                if (File.Exists(filePath))
                {
                    string[] lines = File.ReadAllLines(filePath);
                    conexionMySQL = lines.Length > 0 ? lines[0] : "No disponible";
                    rutaDirectorio = lines.Length > 1 ? lines[1] : "No disponible";
                    terminal = lines.Length > 2 ? lines[2] : "No disponible";

                    // String.Format with no arguments returns the text unchanged unless it
                    // contains braces, which make it throw. The catch then records "Error de
                    // lectura" and CadenaConexion keeps its old value.
                    CadenaConexion = String.Format(conexionMySQL);
                }
                else
                {
                    // CadenaConexion is not touched on this path, so a later Conectar uses
                    // whatever string was loaded before.
                    Console.WriteLine("Error: Archivo Conf.txt no encontrado.");
                    conexionMySQL = "Archivo no encontrado";
                    rutaDirectorio = "Archivo no encontrado";
                    terminal = "Archivo no encontrado";
                }
            }
            catch (Exception ex)
            {
                Console.WriteLine("Error al leer el archivo: " + ex.Message);
                conexionMySQL = "Error de lectura";
                rutaDirectorio = "Error de lectura";
                terminal = "Error de lectura";
            }
        }
    }

    static class Module1
    {
        /// <summary>
        /// Filled by BuscarDatosGmail on each tick. When row 1 is not found these keep the previous
        /// tick's values, which are null on the first tick.
        /// </summary>
        private static string UserGmail;
        private static string Contracena;
        private static string ServerGmail = "pop.gmail.com";
        /// <summary>
        /// Parsed with int.Parse at connect time and passed with useSsl true, so the POP3 session
        /// is encrypted from the start.
        /// </summary>
        private static string PuertoGmail = "995";

        /// <summary>
        /// Ticks run on thread-pool threads, not on this one. Console.ReadLine keeps the process
        /// alive until a line is entered, and Main returns after that.
        /// </summary>
        [STAThread]
        public static void Main()
        {
            // Crea un timer con intervalo inicial de 200ms
            Timer timer = new Timer(200);
            // The handler is attached before Start so the first 200 ms tick is not missed.
            timer.Elapsed += TimerElapsed;
            timer.Start();

            Console.ReadLine();
        }

        /// <summary>
        /// The first tick comes 200 ms after start and stretches the interval to one hour, so later
        /// runs are hourly. Ticks are not serialized, so a run longer than an hour can overlap the
        /// next one while both use the same static fields. System.Timers.Timer suppresses
        /// exceptions thrown here, so a failure just ends that tick.
        /// </summary>
        public static void TimerElapsed(object sender, ElapsedEventArgs e)
        {
            // Cambia o intervalo do timer para 3600000 ms (1 hora)
            ((Timer)sender).Interval = 3600000;
            // SignalTime is when the tick was raised. It is printed only after the download
            // finishes, which is the line the tests wait for.
            DateTime eventTime = e.SignalTime;
            ConexionDB.LeerConfiguracion();
            BuscarDatosGmail();
            DownloadEmail();
            Console.WriteLine("Hora: " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(eventTime));
        }

        /// <summary>
        /// Loads the mailbox login from the hacienda row whose Id is 1: column 0 becomes the user
        /// and column 1 the password.
        /// </summary>
        private static void BuscarDatosGmail()
        {
            ConexionDB.Conectar();
            // The double-quoted "1" is read by MySQL as a string literal unless ANSI_QUOTES is
            // set, and it is compared to Id after conversion.
            string query = "SELECT CorreoElectronicoRecepcion,ClaveCorreo FROM hacienda  WHERE Id=\"1\"";
            MySqlCommand cmd = new MySqlCommand(query, ConexionDB.Conexion) { CommandType = CommandType.Text };
            // ExecuteReader sits outside the try, so a failed connection or query throws past this
            // method. The timer swallows that, and DownloadEmail does not run on that tick.
            MySqlDataReader dr = cmd.ExecuteReader();
            try
            {
                if (dr.Read())
                {
                    UserGmail = dr[0].ToString();
                    Contracena = dr[1].ToString();
                    dr.Close();
                }
                else
                {
                    Console.WriteLine("Datos de usuario y contraceña no encontrados ...!!");
                }
                // A second Desconectar follows in finally; it only disposes again, because the
                // state is no longer Open.
                ConexionDB.Desconectar();
            }
            catch (MySqlException ex)
            {
                Console.WriteLine("Ocurrio un error al buscar los datos de usuario y contraceña...!!  " + ex.Message);
            }
            finally
            {
                ConexionDB.Desconectar();
            }
        }

        /// <summary>
        /// The Email folder sits under the executable's directory, not under rutaDirectorio.
        /// CreateDirectory does nothing when the folder already exists.
        /// </summary>
        private static void DownloadEmail()
        {
            string executablePath = My.MyProject.Application.Info.DirectoryPath;
            string archivos = "Email\\";
            string outputPath = Path.Combine(executablePath, archivos);
            Directory.CreateDirectory(outputPath);

            Console.Clear();

            // Any failure to connect or authenticate is reported as bad credentials and returns
            // before anything is downloaded or deleted.
            Pop3Client objClient;
            try
            {
                objClient = new Pop3Client();
                objClient.Connect(ServerGmail, int.Parse(PuertoGmail), true);
                objClient.Authenticate(UserGmail, Contracena);
            }
            catch (Exception ex)
            {
                Console.WriteLine("Las credenciales no son correctas = " + ex.Message);
                return;
            }

            try
            {
                int count = objClient.GetMessageCount();
                DataTable dt = new DataTable();
                dt.Columns.Add("Número");
                dt.Columns.Add("Enviado Por");
                dt.Columns.Add("Motivo");
                dt.Columns.Add("Fecha Sent");
                dt.Columns.Add("Recibido");
                dt.Columns.Add("Attachcount");

                int counterMessages = 0;
                // POP3 numbers messages 1 to count, so walking down from count reads the
                // highest-numbered message first.
                for (int i = count; i >= 1; i--)
                {
                    OpenPop.Mime.Message Message = objClient.GetMessage(i);
                    dt.Rows.Add();
                    dt.Rows[dt.Rows.Count - 1]["Número"] = i;
                    dt.Rows[dt.Rows.Count - 1]["Enviado Por"] = Message.Headers.From.Address;
                    dt.Rows[dt.Rows.Count - 1]["Motivo"] = Message.Headers.Subject;
                    dt.Rows[dt.Rows.Count - 1]["Fecha Sent"] = Message.Headers.DateSent;
                    dt.Rows[dt.Rows.Count - 1]["Recibido"] = Message.Headers.Date;
                    // FindAllAttachments is called here and again for the loop below, so the list
                    // is built twice per message.
                    dt.Rows[dt.Rows.Count - 1]["Attachcount"] = Message.FindAllAttachments().Count;

                    foreach (OpenPop.Mime.MessagePart attachment in Message.FindAllAttachments())
                    {
                        string fileName = attachment.FileName;
                        // GetFileName keeps only the last path segment. A name such as
                        // "sub/F001.xml" is saved as F001.xml, and a null or empty name is
                        // skipped.
                        string nombreAdjunto = Path.GetFileName(fileName ?? string.Empty);
                        if (string.IsNullOrEmpty(nombreAdjunto))
                            continue;
                        string rutaAdjunto = Path.GetFullPath(Path.Combine(outputPath, nombreAdjunto));
                        // The full path must stay inside the Email folder, compared without regard
                        // to case, so any name that still resolves elsewhere is skipped.
                        if (!rutaAdjunto.StartsWith(Path.GetFullPath(outputPath), StringComparison.OrdinalIgnoreCase))
                            continue;
                        // Attachments with the same name overwrite each other. Because messages
                        // are read from the highest number down, the copy from the lowest-numbered
                        // message is the one left on disk.
                        File.WriteAllBytes(rutaAdjunto, attachment.Body);
                    }

                    counterMessages++;
                    // Caps a run at 550 messages. With 600 in the mailbox, rows cover messages 600
                    // down to 51, while the total printed below is still 600.
                    if (counterMessages == 550)
                    {
                        break;
                    }
                }

                Console.WriteLine("Descargando Emails : ");
                Console.WriteLine("=======================================================================================================================");
                Console.WriteLine("Número Enviado Por                             Motivo                         Fecha Sent    Recibido        Attachcount");
                Console.WriteLine("=======================================================================================================================");
                foreach (DataRow dr in dt.Rows)
                {
                    string Numero = dr["Número"].ToString();
                    string from = dr["Enviado Por"].ToString();
                    string subject = dr["Motivo"].ToString();
                    string datesent = dr["Fecha Sent"].ToString();
                    string strdate = dr["Recibido"].ToString();
                    string Attachcount = dr["Attachcount"].ToString();

                    // Strings.Mid(s, 1, n) keeps at most the first n characters and leaves shorter
                    // strings whole.
                    Numero = Strings.Mid(Numero, 1, 6);
                    from = Strings.Mid(from, 1, 35);
                    subject = Strings.Mid(subject, 1, 35);
                    datesent = Strings.Mid(datesent, 1, 10);
                    strdate = Strings.Mid(strdate, 1, 17);
                    Attachcount = Strings.Mid(Attachcount, 1, 10);

                    int longitud = Numero.Length;
                    var Derecha = 6;
                    int des = Derecha - longitud;
                    // des + longitud always equals Derecha, so each field is padded to that width.
                    // PadRight leaves longer strings as they are, so a subject cut at 35
                    // characters stays 35 wide in a 30-wide column.
                    Numero = Numero.PadRight(des + longitud);

                    longitud = from.Length;
                    Derecha = 40;
                    des = Derecha - longitud;
                    from = from.PadRight(des + longitud);

                    longitud = subject.Length;
                    Derecha = 30;
                    des = Derecha - longitud;
                    subject = subject.PadRight(des + longitud);

                    longitud = datesent.Length;
                    Derecha = 12;
                    des = Derecha - longitud;
                    datesent = datesent.PadRight(des + longitud);

                    longitud = strdate.Length;
                    Derecha = 20;
                    des = Derecha - longitud;
                    strdate = strdate.PadRight(des + longitud);

                    longitud = Attachcount.Length;
                    Derecha = 10;
                    des = Derecha - longitud;
                    Attachcount = Attachcount.PadRight(des + longitud);

                    Console.WriteLine(Numero + "|" + from + "|" + subject + "|" + datesent + "|" + strdate + "|" + Attachcount);
                }
                Console.WriteLine("=======================================================================================================================");
                // count is the mailbox total from GetMessageCount, not the number of rows printed.
                Console.WriteLine("Total Emails : " + count.ToString());
            }
            catch (Exception ex)
            {
                // This path returns before BorrarArchivos, so attachments saved before the error
                // stay on disk, whatever their extension.
                Console.WriteLine("Error 0 al conectar con Pop3Client acceso a Abiertos = " + ex.Message);
                objClient.Disconnect();
                return;
            }

            objClient.Disconnect();
            objClient.Dispose();

            // Runs only after a download that finished without an exception.
            BorrarArchivos();
        }

        /// <summary>
        /// Walks the Email folder and its subfolders and deletes every file whose extension is
        /// neither .xml nor .pdf. The test that leaves notas.txt among F002.xml and F002.pdf relies
        /// on this.
        /// </summary>
        public static void BorrarArchivos()
        {
            string executablePath = My.MyProject.Application.Info.DirectoryPath;
            string archivos = "Email\\";
            string outputPath = Path.Combine(executablePath, archivos);

            try
            {
                foreach (string temp in My.MyProject.Computer.FileSystem.GetFiles(outputPath, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories))
                {
                    FileInfo filesApp = new FileInfo(temp);
                    string nombreArchivo = filesApp.Name;
                    string extensionArchivo = filesApp.Extension;

                    // The comparison ignores case, so F001.PDF is kept while notas.txt and files
                    // with no extension are deleted.
                    if (!string.Equals(extensionArchivo, ".xml", StringComparison.OrdinalIgnoreCase) && !string.Equals(extensionArchivo, ".pdf", StringComparison.OrdinalIgnoreCase))
                    {
                        // The path is rebuilt from the Email folder and the trimmed bare name
                        // rather than taken from temp.
                        string rutaArchivo = outputPath + nombreArchivo.Trim();
                        if (File.Exists(rutaArchivo))
                            File.Delete(rutaArchivo);
                    }
                }
            }
            catch (Exception ex)
            {
                Interaction.MsgBox("No se realizó la operación por: " + ex.Message);
            }
        }

        /// <summary>
        /// Prints six fixed sample rows through the same fixed-width layout as DownloadEmail,
        /// without any network or database access.
        /// </summary>
        private static void CargarDataTable()
        {
            // Cria um DataTable
            DataTable dt = new DataTable();

            // Define as colunas da DataTable
            dt.Columns.Add("Número");
            dt.Columns.Add("Enviado Por");
            dt.Columns.Add("Motivo");
            dt.Columns.Add("Fecha Sent");
            dt.Columns.Add("Recibido");
            dt.Columns.Add("Attachcount");

            // Adiciona algumas linhas de exemplo à DataTable
            DataRow newRow = dt.NewRow();
            newRow["Número"] = "1";
            // This sender is longer than 35 characters, so only its first 35 are printed, then
            // padded to the 40-wide column.
            newRow["Enviado Por"] = "juan xxxxxxxxxxxxxxxxxxRRRRRRRRRRRRRRRRRRRRRRRRRRRRR333333333333333333333";
            newRow["Motivo"] = "factura";
            newRow["Fecha Sent"] = "24-12-2022";
            newRow["Recibido"] = "Sat, 24 Dec 2022 09:10:21 -0500";
            newRow["Attachcount"] = "3";
            dt.Rows.Add(newRow);

            newRow = dt.NewRow();
            newRow["Número"] = "2";
            newRow["Enviado Por"] = "pedro xxxxxxxxxxxxxxxxxx";
            newRow["Motivo"] = "factura";
            newRow["Fecha Sent"] = "24-12-2022";
            newRow["Recibido"] = "xxxxxx";
            newRow["Attachcount"] = "3";
            dt.Rows.Add(newRow);

            newRow = dt.NewRow();
            newRow["Número"] = "3";
            newRow["Enviado Por"] = "pedro xxxxxxxxxxxxxxxxxx";
            newRow["Motivo"] = "factura";
            newRow["Fecha Sent"] = "24-12-2022";
            newRow["Recibido"] = "xxxxxx";
            newRow["Attachcount"] = "5";
            dt.Rows.Add(newRow);

            newRow = dt.NewRow();
            newRow["Número"] = "4";
            newRow["Enviado Por"] = "pedro xxxxxxxxxxxxxxxxxx";
            newRow["Motivo"] = "factura";
            newRow["Fecha Sent"] = "24-12-2022";
            newRow["Recibido"] = "xxxxxx";
            newRow["Attachcount"] = "0";
            dt.Rows.Add(newRow);

            newRow = dt.NewRow();
            newRow["Número"] = "5";
            newRow["Enviado Por"] = "pedro xxxxxxxxxxxxxxxxxx";
            newRow["Motivo"] = "factura";
            newRow["Fecha Sent"] = "24-12-2022";
            newRow["Recibido"] = "xxxxxx";
            newRow["Attachcount"] = "1";
            dt.Rows.Add(newRow);

            newRow = dt.NewRow();
            newRow["Número"] = "6";
            newRow["Enviado Por"] = "juan xxxxxxxxxxxxxxxxxx";
            newRow["Motivo"] = "factura";
            newRow["Fecha Sent"] = "24-12-2022 12-02-23";
            newRow["Recibido"] = "xxxxxx";
            newRow["Attachcount"] = "2";
            dt.Rows.Add(newRow);

            // Exibe os dados da DataTable no console
            Console.WriteLine("Descargando Emails : ");
            Console.WriteLine("=======================================================================================================================");
            Console.WriteLine("Número Enviado Por                             Motivo                         Fecha Sent    Recibido        Attachcount");
            Console.WriteLine("=======================================================================================================================");

            foreach (DataRow dr in dt.Rows)
            {
                string Numero = dr["Número"].ToString();
                string from = dr["Enviado Por"].ToString();
                string subject = dr["Motivo"].ToString();
                string datesent = dr["Fecha Sent"].ToString();
                string strdate = dr["Recibido"].ToString();
                string Attachcount = dr["Attachcount"].ToString();

                Numero = Strings.Mid(Numero, 1, 6);
                from = Strings.Mid(from, 1, 35);
                subject = Strings.Mid(subject, 1, 35);
                datesent = Strings.Mid(datesent, 1, 10);
                strdate = Strings.Mid(strdate, 1, 17);
                Attachcount = Strings.Mid(Attachcount, 1, 10);

                int longitud = Numero.Length;
                var Derecha = 6;
                int des = Derecha - longitud;
                // Unlike DownloadEmail, the number column is padded with '\0' characters rather
                // than spaces.
                Numero = Numero.PadRight(des + longitud, '\0');

                longitud = from.Length;
                Derecha = 40;
                des = Derecha - longitud;
                from = from.PadRight(des + longitud);

                longitud = subject.Length;
                Derecha = 30;
                des = Derecha - longitud;
                subject = subject.PadRight(des + longitud);

                longitud = datesent.Length;
                Derecha = 12;
                des = Derecha - longitud;
                datesent = datesent.PadRight(des + longitud);

                longitud = strdate.Length;
                Derecha = 20;
                des = Derecha - longitud;
                strdate = strdate.PadRight(des + longitud);

                longitud = Attachcount.Length;
                Derecha = 10;
                des = Derecha - longitud;
                Attachcount = Attachcount.PadRight(des + longitud);

                Console.WriteLine(Numero + "|" + from + "|" + subject + "|" + datesent + "|" + strdate + "|" + Attachcount);
            }

            Console.WriteLine("=======================================================================================================================");
            // Here the total is the number of sample rows, 6.
            Console.WriteLine("Total Emails : " + dt.Rows.Count);
        }
    }
}
