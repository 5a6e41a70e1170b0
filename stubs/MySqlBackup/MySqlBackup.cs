// Stand-in for MySqlBackup.NET 1.x (MySql.Data flavour), which no registry serves.
// Only the members that 005_Backup and 007_PointOfSale call. The restore hands on to MySql.Data's own MySqlScript.
using System.IO;

namespace MySql.Data.MySqlClient
{
    public class ImportInformations
    {
        // The library's order of character sets; the programs pass 35 (utf8).
        public enum CharSet
        {
            armscii8, ascii, big5, binary, cp1250, cp1251, cp1256, cp1257, cp850, cp852, cp866, cp932,
            dec8, eucjpms, euckr, gb2312, gbk, geostd8, greek, hebrew, hp8, keybcs2, koi8r, koi8u,
            latin1, latin2, latin5, latin7, macce, macroman, sjis, swe7, tis620, ucs2, ujis, utf8
        }

        public string FileName { get; set; }
        internal string TargetDatabase;
        internal CharSet TargetCharSet = CharSet.utf8;

        public void SetTargetDatabase(string name, CharSet charSet)
        {
            TargetDatabase = name;
            TargetCharSet = charSet;
        }
    }

    public class MySqlBackup
    {
        private readonly string connectionString;
        public ImportInformations ImportInfo { get; } = new ImportInformations();

        public MySqlBackup(string connectionString)
        {
            this.connectionString = connectionString;
        }

        // Creates the target database when it is missing, with the chosen character set, then runs the dump in it.
        public void Import()
        {
            var cadena = new MySqlConnectionStringBuilder(connectionString);
            string destino = ImportInfo.TargetDatabase ?? cadena.Database;
            cadena.Database = "";
            using (var conexion = new MySqlConnection(cadena.ConnectionString))
            {
                conexion.Open();
                if (!string.IsNullOrEmpty(destino))
                {
                    var crear = new MySqlCommand("CREATE DATABASE IF NOT EXISTS `" + destino.Replace("`", "``") +
                        "` DEFAULT CHARACTER SET " + ImportInfo.TargetCharSet, conexion);
                    crear.ExecuteNonQuery();
                    conexion.ChangeDatabase(destino);
                }
                var script = new MySqlScript(conexion, File.ReadAllText(ImportInfo.FileName));
                script.Execute();
            }
        }
    }
}
