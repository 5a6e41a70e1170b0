// Stand-in for MySqlBackup.NET 1.x (MySql.Data flavour), which no registry serves.
// Only the members that 005_Backup and 007_PointOfSale call. The restore hands on to MySql.Data's own MySqlScript.
using System;
using System.Globalization;
using System.IO;
using System.Text;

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

        // Writes every base table of the connection's database as DROP/CREATE TABLE plus one INSERT per row,
        // a script Import runs back.
        public void ExportToFile(string fileName)
        {
            var sb = new StringBuilder();
            sb.Append("SET FOREIGN_KEY_CHECKS=0;\n");
            using (var conexion = new MySqlConnection(connectionString))
            {
                conexion.Open();
                var tablas = new System.Collections.Generic.List<string>();
                // Only base tables are listed in this stub, so views, routines, triggers and
                // events are left out of the dump, whereas MySqlBackup.NET exports those by
                // default.
                using (var lector = new MySqlCommand("SHOW FULL TABLES WHERE Table_type='BASE TABLE'", conexion).ExecuteReader())
                    while (lector.Read()) tablas.Add(lector.GetString(0));
                foreach (string tabla in tablas)
                {
                    string nombre = "`" + tabla.Replace("`", "``") + "`";
                    sb.Append("DROP TABLE IF EXISTS ").Append(nombre).Append(";\n");
                    using (var lector = new MySqlCommand("SHOW CREATE TABLE " + nombre, conexion).ExecuteReader())
                        if (lector.Read()) sb.Append(lector.GetString(1)).Append(";\n");
                    using (var lector = new MySqlCommand("SELECT * FROM " + nombre, conexion).ExecuteReader())
                        while (lector.Read())
                        {
                            sb.Append("INSERT INTO ").Append(nombre).Append(" VALUES (");
                            for (int i = 0; i < lector.FieldCount; i++)
                                sb.Append(i > 0 ? "," : "").Append(Valor(lector.GetValue(i)));
                            sb.Append(");\n");
                        }
                }
            }
            sb.Append("SET FOREIGN_KEY_CHECKS=1;\n");
            File.WriteAllText(fileName, sb.ToString(), new UTF8Encoding(false));
        }

        private static string Valor(object v)
        {
            if (v == null || v is DBNull) return "NULL";
            if (v is byte[] b) return b.Length == 0 ? "''" : "0x" + BitConverter.ToString(b).Replace("-", "");
            if (v is DateTime d) return "'" + d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) + "'";
            if (v is bool t) return t ? "1" : "0";
            if (v is double || v is float) return ((IFormattable)v).ToString("R", CultureInfo.InvariantCulture);
            if (v is decimal || v is sbyte || v is byte || v is short || v is ushort || v is int || v is uint || v is long || v is ulong)
                return ((IFormattable)v).ToString(null, CultureInfo.InvariantCulture);
            return "'" + v.ToString().Replace("\\", "\\\\").Replace("'", "''") + "'";
        }
    }
}
