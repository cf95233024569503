// Stand-in for ADODB, the COM library Microsoft ActiveX Data Objects, which cannot be had outside
// Windows. It holds only the members Intrastat2013 calls.
// - A Jet connection ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=<file>;...") works on the
//   SQLite file named by Data Source, through Mono.Data.Sqlite. Values are read and written by the
//   column's declared type: TEXT, INTEGER, DOUBLE, BOOLEAN, DATETIME.
// - The "Text Files" connection (Provider=MSDASQL..., DBQ=<folder>) reads the delimited files of
//   that folder as schema.ini describes them.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.VisualBasic.CompilerServices;
using Mono.Data.Sqlite;

namespace ADODB
{
    public enum CursorTypeEnum { adOpenForwardOnly = 0, adOpenKeyset = 1, adOpenDynamic = 2 }

    public enum LockTypeEnum { adLockReadOnly = 1, adLockPessimistic = 2, adLockOptimistic = 3 }

    public enum CursorLocationEnum { adUseServer = 2 }

    public enum DataTypeEnum { adInteger = 3, adDouble = 5, adDate = 7, adBoolean = 11, adVarWChar = 202 }

    public enum ParameterDirectionEnum { adParamInput = 1 }

    public class Connection
    {
        internal SqliteConnection Db;      // connessione Jet: il file SQLite
        internal string CartellaTesto;     // connessione "Text Files": la cartella DBQ come scritta
        private string connessione = "";

        public string ConnectionString
        {
            get { return connessione; }
            set { connessione = value ?? ""; }
        }

        public CursorLocationEnum CursorLocation { get; set; } = CursorLocationEnum.adUseServer;

        // Una stringa vuota usa ConnectionString. La password della stringa Jet non viene letta.
        public void Open(string ConnectionString = "", string UserID = "", string Password = "", int Options = -1)
        {
            // UserID, Password and Options are never read here, whereas ADO passes the user and
            // password on to the provider.
            if (Db != null || CartellaTesto != null) throw Errori.Aperto();
            if (!string.IsNullOrEmpty(ConnectionString)) connessione = ConnectionString;
            var voci = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            foreach (string voce in connessione.Split(';'))
            {
                int uguale = voce.IndexOf('=');
                if (uguale > 0) voci[voce.Substring(0, uguale).Trim()] = voce.Substring(uguale + 1).Trim();
            }
            string valore;
            if (voci.TryGetValue("Provider", out valore) && valore.StartsWith("MSDASQL", StringComparison.OrdinalIgnoreCase))
            {
                if (!voci.TryGetValue("DBQ", out valore) && !voci.TryGetValue("DefaultDir", out valore)) valore = "";
                CartellaTesto = valore;
                return;
            }
            if (!voci.TryGetValue("Data Source", out valore) || valore == "") throw new ArgumentException("Data Source mancante nella stringa di connessione.");
            var db = new SqliteConnection("Data Source=" + valore.Replace('\\', '/'));
            db.Open();
            Db = db;
        }

        // Esegue uno o più comandi separati da ';' (DELETE * FROM diventa DELETE FROM).
        public void Execute(string CommandText)
        {
            // Unlike ADO's Connection.Execute, which returns a Recordset and can report the number
            // of affected rows, this one returns nothing and has no RecordsAffected or Options
            // arguments.
            using (var cmd = Comando(CommandText, null)) cmd.ExecuteNonQuery();
        }

        public void Close()
        {
            if (Db == null && CartellaTesto == null) throw Errori.Chiuso();
            if (Db != null) Db.Close();
            Db = null;
            CartellaTesto = null;
        }

        private static readonly Regex DeleteJet = new Regex(@"(^|;)(\s*)DELETE\s*\*\s*FROM\b", RegexOptions.IgnoreCase);

        internal SqliteCommand Comando(string sql, IEnumerable<object> valori)
        {
            if (Db == null) throw Errori.Chiuso();
            var cmd = Db.CreateCommand();
            cmd.CommandText = DeleteJet.Replace(sql, "$1$2DELETE FROM");
            if (valori != null)
                foreach (object v in valori) cmd.Parameters.Add(new SqliteParameter { Value = v });
            return cmd;
        }
    }

    public class ConnectionClass : Connection
    {
    }

    // Comando con parametri posizionali "?".
    public class Command
    {
        public Connection ActiveConnection { get; set; }
        public string CommandText { get; set; } = "";
        public Parameters Parameters { get; } = new Parameters();

        public Parameter CreateParameter(string Name = "", DataTypeEnum Type = 0, ParameterDirectionEnum Direction = ParameterDirectionEnum.adParamInput, int Size = 0, object Value = null)
        {
            return new Parameter { Name = Name, Type = Type, Direction = Direction, Size = Size, Value = Value };
        }

        // Recordset in sola lettura; per un comando che non restituisce righe è vuoto (EOF).
        public Recordset Execute()
        {
            // For a command that returns no rows, ADO gives back a closed Recordset, so reading
            // its EOF raises an error. Here the Recordset is always opened, so EOF is simply True.
            var rs = new Recordset();
            rs.Open(this);
            return rs;
        }
    }

    public class Parameters : IEnumerable
    {
        private readonly List<Parameter> elenco = new List<Parameter>();

        public int Count { get { return elenco.Count; } }

        public Parameter this[object Index]
        {
            get
            {
                if (Index is string)
                {
                    foreach (Parameter p in elenco)
                        if (string.Equals(p.Name, (string)Index, StringComparison.OrdinalIgnoreCase)) return p;
                }
                else
                {
                    int i = Conversions.ToInteger(Index);
                    if (i >= 0 && i < elenco.Count) return elenco[i];
                }
                throw Errori.NonTrovato();
            }
        }

        public void Append(Parameter Object)
        {
            elenco.Add(Object);
        }

        public IEnumerator GetEnumerator()
        {
            return elenco.GetEnumerator();
        }
    }

    public class Parameter
    {
        public string Name { get; set; }
        public DataTypeEnum Type { get; set; }
        public ParameterDirectionEnum Direction { get; set; }
        public int Size { get; set; }
        public object Value { get; set; }

        internal object ValoreDb()
        {
            char tipo;
            switch (Type)
            {
                case DataTypeEnum.adInteger: tipo = 'I'; break;
                case DataTypeEnum.adDouble: tipo = 'D'; break;
                case DataTypeEnum.adBoolean: tipo = 'B'; break;
                case DataTypeEnum.adDate: tipo = 'T'; break;
                case DataTypeEnum.adVarWChar: tipo = 'S'; break;
                default: tipo = ' '; break;
            }
            return Recordset.PerDb(Recordset.Converti(Value, tipo));
        }
    }

    public class Recordset
    {
        private Connection conn;
        private bool aperto;
        private Fields campi;
        private readonly List<string> nomi = new List<string>();
        private readonly List<char> tipi = new List<char>();      // I, D, B, T, S; ' ' = valore com'è
        private readonly List<object[]> righe = new List<object[]>();
        private readonly List<long?> rowid = new List<long?>();
        private readonly SortedSet<int> modificati = new SortedSet<int>();
        private string tabella;     // tabella aggiornata da Update; null se non aggiornabile
        private int colId = -1;     // colonna INTEGER PRIMARY KEY (contatore)
        private int pos;
        private bool nuovo;

        public void Open(object Source, object ActiveConnection = null, CursorTypeEnum CursorType = CursorTypeEnum.adOpenForwardOnly, LockTypeEnum LockType = LockTypeEnum.adLockReadOnly)
        {
            // CursorType and LockType are never read. Whether AddNew and Update work depends only
            // on the shape of the SELECT, so a recordset opened with adLockReadOnly can still be
            // changed, unlike in ADO.
            if (aperto) throw Errori.Aperto();
            var comando = Source as Command;
            string sql = comando != null ? comando.CommandText : Conversions.ToString(Source);
            // ADO also accepts a connection string as ActiveConnection and opens its own
            // connection from it. Here a string is not a Connection, so it falls back to the
            // command's connection, and with no command it throws the "closed" error.
            var cn = ActiveConnection as Connection ?? (comando != null ? comando.ActiveConnection : null);
            if (cn == null) throw Errori.Chiuso();
            Svuota();
            if (cn.CartellaTesto != null)
                LeggiTesto(cn.CartellaTesto, sql);
            else
                LeggiSql(cn, sql, comando);
            conn = cn;
            campi = new Fields(this, nomi);
            aperto = true;
        }

        public bool EOF
        {
            get
            {
                if (!aperto) throw Errori.Chiuso();
                return pos >= righe.Count;
            }
        }

        public int RecordCount
        {
            get
            {
                if (!aperto) throw Errori.Chiuso();
                // This always gives the number of rows read. ADO returns -1 for a forward-only,
                // server-side cursor, which is the default here.
                return righe.Count;
            }
        }

        public Fields Fields
        {
            get
            {
                if (!aperto) throw Errori.Chiuso();
                return campi;
            }
        }

        public Field this[object Index]
        {
            get { return Fields[Index]; }
        }

        public void MoveNext()
        {
            Salva();
            if (pos >= righe.Count) throw Errori.Eof();
            pos++;
        }

        public void MoveFirst()
        {
            Salva();
            if (righe.Count == 0) throw Errori.Eof();
            pos = 0;
        }

        public void MoveLast()
        {
            Salva();
            if (righe.Count == 0) throw Errori.Eof();
            pos = righe.Count - 1;
        }

        // Il nuovo record diventa quello corrente. Il contatore viene riservato subito, così il
        // campo ID si può leggere già prima di Update e resta quello registrato.
        public void AddNew()
        {
            Salva();
            if (tabella == null) throw Errori.NonAggiornabile();
            var riga = new object[nomi.Count];
            for (int i = 0; i < riga.Length; i++) riga[i] = DBNull.Value;
            if (colId >= 0)
            {
                string sql = "SELECT COALESCE(MAX([" + nomi[colId] + "]), 0) + 1 FROM [" + tabella + "]";
                if (ContatoreSqlite(conn, tabella))
                    sql = "SELECT MAX(COALESCE(MAX([" + nomi[colId] + "]), 0), COALESCE((SELECT seq FROM sqlite_sequence WHERE name = ?), 0)) + 1 FROM [" + tabella + "]";
                using (var cmd = conn.Comando(sql, new object[] { tabella }))
                    riga[colId] = Converti(cmd.ExecuteScalar(), 'I');
            }
            righe.Add(riga);
            rowid.Add(null);
            pos = righe.Count - 1;
            nuovo = true;
            modificati.Clear();
            if (colId >= 0) modificati.Add(colId);
        }

        // Dopo AddNew inserisce il record; altrimenti aggiorna il record corrente (per rowid).
        public void Update()
        {
            if (!aperto) throw Errori.Chiuso();
            if (!nuovo && modificati.Count == 0) return;
            if (tabella == null) throw Errori.NonAggiornabile();
            if (pos >= righe.Count) throw Errori.Eof();
            var colonne = new List<string>();
            var valori = new List<object>();
            foreach (int i in modificati)
            {
                colonne.Add("[" + nomi[i] + "]");
                valori.Add(PerDb(righe[pos][i]));
            }
            string sql;
            if (nuovo)
                sql = colonne.Count == 0 ? "INSERT INTO [" + tabella + "] DEFAULT VALUES"
                    : "INSERT INTO [" + tabella + "] (" + string.Join(", ", colonne) + ") VALUES (" + string.Join(", ", colonne.ConvertAll(c => "?")) + ")";
            else
            {
                sql = "UPDATE [" + tabella + "] SET " + string.Join(", ", colonne.ConvertAll(c => c + " = ?")) + " WHERE _rowid_ = ?";
                valori.Add(rowid[pos]);
            }
            using (var cmd = conn.Comando(sql, valori)) cmd.ExecuteNonQuery();
            if (nuovo)
                using (var cmd = conn.Comando("SELECT last_insert_rowid()", null))
                    rowid[pos] = Convert.ToInt64(cmd.ExecuteScalar());
            nuovo = false;
            modificati.Clear();
        }

        // Le modifiche non salvate con Update vanno perse.
        public void Close()
        {
            if (!aperto) throw Errori.Chiuso();
            Svuota();
            aperto = false;
        }

        internal DataTypeEnum TipoCampo(int i)
        {
            switch (tipi[i])
            {
                case 'I': return DataTypeEnum.adInteger;
                case 'D': return DataTypeEnum.adDouble;
                case 'B': return DataTypeEnum.adBoolean;
                case 'T': return DataTypeEnum.adDate;
                default: return DataTypeEnum.adVarWChar;
            }
        }

        internal object Leggi(int i)
        {
            if (!aperto) throw Errori.Chiuso();
            if (pos >= righe.Count) throw Errori.Eof();
            return righe[pos][i];
        }

        internal void Scrivi(int i, object valore)
        {
            if (!aperto) throw Errori.Chiuso();
            if (pos >= righe.Count) throw Errori.Eof();
            righe[pos][i] = Converti(valore, tipi[i]);
            modificati.Add(i);
        }

        private void Salva()
        {
            if (!aperto) throw Errori.Chiuso();
            if (nuovo || modificati.Count > 0) Update();
        }

        private void Svuota()
        {
            conn = null;
            campi = null;
            nomi.Clear();
            tipi.Clear();
            righe.Clear();
            rowid.Clear();
            modificati.Clear();
            tabella = null;
            colId = -1;
            pos = 0;
            nuovo = false;
        }

        // Una SELECT su una sola tabella senza espressioni né GROUP BY è aggiornabile: si legge
        // anche il rowid di ogni riga.
        private static readonly Regex SelectSemplice = new Regex(@"^\s*SELECT\s+(?!DISTINCT\b)[^()]*?\s+FROM\s+\[?(\w+)\]?(.*)$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
        private static readonly Regex NonAggiornabile = new Regex(@"\b(GROUP|JOIN|UNION)\b", RegexOptions.IgnoreCase);

        private void LeggiSql(Connection cn, string sql, Command comando)
        {
            var m = SelectSemplice.Match(sql);
            bool aggiornabile = m.Success && !NonAggiornabile.IsMatch(m.Groups[2].Value);
            if (aggiornabile) sql = Regex.Replace(sql, @"^\s*SELECT\s", "SELECT _rowid_ AS [__rowid__], ", RegexOptions.IgnoreCase);
            var valori = new List<object>();
            if (comando != null)
                foreach (Parameter p in comando.Parameters) valori.Add(p.ValoreDb());
            int primo = aggiornabile ? 1 : 0;
            using (var cmd = cn.Comando(sql, valori))
            using (var r = cmd.ExecuteReader())
            {
                for (int i = primo; i < r.FieldCount; i++)
                {
                    nomi.Add(r.GetName(i));
                    tipi.Add(Categoria(r.GetDataTypeName(i)));
                }
                while (r.Read())
                {
                    var riga = new object[nomi.Count];
                    for (int i = 0; i < riga.Length; i++) riga[i] = LeggiDb(r, i + primo, tipi[i]);
                    righe.Add(riga);
                    rowid.Add(aggiornabile ? Convert.ToInt64(r.GetValue(0)) : (long?)null);
                }
            }
            if (!aggiornabile) return;
            tabella = m.Groups[1].Value;
            // Il contatore (AutoNumber) è l'unica chiave primaria, dichiarata INTEGER.
            string chiave = null;
            int chiavi = 0;
            using (var cmd = cn.Comando("PRAGMA table_info([" + tabella + "])", null))
            using (var r = cmd.ExecuteReader())
                while (r.Read())
                    if (Convert.ToInt64(r.GetValue(5)) > 0)
                    {
                        chiavi++;
                        if (string.Equals(Convert.ToString(r.GetValue(2)), "INTEGER", StringComparison.OrdinalIgnoreCase)) chiave = Convert.ToString(r.GetValue(1));
                    }
            if (chiavi == 1 && chiave != null)
                colId = nomi.FindIndex(n => string.Equals(n, chiave, StringComparison.OrdinalIgnoreCase));
        }

        private static bool ContatoreSqlite(Connection cn, string tabella)
        {
            using (var cmd = cn.Comando("SELECT COUNT(*) FROM sqlite_master WHERE type = 'table' AND name = ? AND sql LIKE '%AUTOINCREMENT%'", new object[] { tabella }))
                return Convert.ToInt64(cmd.ExecuteScalar()) > 0;
        }

        private static object LeggiDb(SqliteDataReader r, int i, char tipo)
        {
            if (r.IsDBNull(i)) return DBNull.Value;
            object v;
            try
            {
                v = r.GetValue(i);
            }
            catch (FormatException)
            {
                // Data in un formato che Mono.Data.Sqlite non riconosce: la converte Converti.
                v = r.GetString(i);
            }
            return Converti(v, tipo);
        }

        // Testo: ';' o il separatore di schema.ini (Format=Delimited(x)); ColNameHeader=True salta
        // la prima riga e ne prende i nomi dei campi. Celle vuote DBNull, le altre String.
        private void LeggiTesto(string cartella, string sql)
        {
            string nome = Regex.Match(sql, @"\bFROM\s+\[?([^\]\s;]+)", RegexOptions.IgnoreCase).Groups[1].Value;
            char separatore = ';';
            bool intestazione = false;
            string ini = (cartella + "schema.ini").Replace('\\', '/');
            if (File.Exists(ini))
            {
                bool sezione = false;
                foreach (string l in File.ReadAllLines(ini))
                {
                    string s = l.Trim();
                    if (s.StartsWith("["))
                        sezione = string.Equals(s.Trim('[', ']'), nome, StringComparison.OrdinalIgnoreCase);
                    else if (sezione)
                    {
                        var f = Regex.Match(s, @"^Format\s*=\s*Delimited\((.)\)", RegexOptions.IgnoreCase);
                        if (f.Success) separatore = f.Groups[1].Value[0];
                        var h = Regex.Match(s, @"^ColNameHeader\s*=\s*(\w+)", RegexOptions.IgnoreCase);
                        if (h.Success) intestazione = h.Groups[1].Value.Equals("True", StringComparison.OrdinalIgnoreCase);
                    }
                }
            }
            var linee = new List<List<string>>();
            string testo = File.ReadAllText((cartella + nome).Replace('\\', '/'), Encoding.UTF8).TrimStart('\uFEFF');
            foreach (string l in testo.Split(new[] { "\r\n", "\n", "\r" }, StringSplitOptions.None))
                if (l.Length > 0) linee.Add(Dividi(l, separatore));
            int n = 0;
            foreach (var celle in linee) n = Math.Max(n, celle.Count);
            for (int i = 0; i < n; i++)
            {
                nomi.Add(intestazione && i < linee[0].Count && linee[0][i] != "" ? linee[0][i] : "F" + (i + 1));
                // Every column comes back as the text of the cell, with the type reported as
                // adVarWChar. The Col entries and the CharacterSet key of schema.ini are not read,
                // and the file is always decoded as UTF-8. The text driver, by contrast, types the
                // columns from those entries or from scanning the rows.
                tipi.Add(' ');
            }
            for (int k = intestazione ? 1 : 0; k < linee.Count; k++)
            {
                var riga = new object[n];
                for (int i = 0; i < n; i++)
                    riga[i] = i < linee[k].Count && linee[k][i] != "" ? (object)linee[k][i] : DBNull.Value;
                righe.Add(riga);
                rowid.Add(null);
            }
        }

        // Divide una riga; un campo tra virgolette può contenere il separatore ("" = ").
        private static List<string> Dividi(string riga, char separatore)
        {
            var celle = new List<string>();
            var cella = new StringBuilder();
            bool virgolette = false;
            for (int i = 0; i < riga.Length; i++)
            {
                char c = riga[i];
                if (virgolette)
                {
                    if (c != '"') cella.Append(c);
                    else if (i + 1 < riga.Length && riga[i + 1] == '"') { cella.Append('"'); i++; }
                    else virgolette = false;
                }
                else if (c == '"' && cella.Length == 0) virgolette = true;
                else if (c == separatore) { celle.Add(cella.ToString()); cella.Clear(); }
                else cella.Append(c);
            }
            celle.Add(cella.ToString());
            return celle;
        }

        // Tipo dichiarato della colonna: TEXT, INTEGER, DOUBLE, BOOLEAN, DATETIME.
        private static char Categoria(string tipo)
        {
            tipo = (tipo ?? "").ToUpperInvariant();
            if (tipo.Contains("INT")) return 'I';
            if (tipo.Contains("BOOL")) return 'B';
            if (tipo.Contains("DATE") || tipo.Contains("TIME")) return 'T';
            if (tipo.Contains("DOUB") || tipo.Contains("REAL")) return 'D';
            if (tipo.Contains("TEXT") || tipo.Contains("CHAR")) return 'S';
            return ' ';
        }

        // Converte come Jet (con le regole di Visual Basic): "" in un numero dà errore.
        internal static object Converti(object v, char tipo)
        {
            if (v == null || v is DBNull) return DBNull.Value;
            switch (tipo)
            {
                case 'S': return Conversions.ToString(v);
                case 'I':
                    long l = Conversions.ToLong(v);
                    return l >= int.MinValue && l <= int.MaxValue ? (object)(int)l : l;
                case 'D': return Conversions.ToDouble(v);
                case 'B': return Conversions.ToBoolean(v);
                case 'T': return Conversions.ToDate(v);
                default: return v;
            }
        }

        internal static object PerDb(object v)
        {
            if (v is bool) return (bool)v ? 1L : 0L;
            if (v is DateTime) return ((DateTime)v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture);
            return v;
        }
    }

    public class Fields : IEnumerable
    {
        private readonly List<Field> elenco = new List<Field>();

        internal Fields(Recordset rs, List<string> nomi)
        {
            for (int i = 0; i < nomi.Count; i++) elenco.Add(new Field(rs, i, nomi[i]));
        }

        public int Count { get { return elenco.Count; } }

        // Per nome (senza distinzione di maiuscole) o per posizione.
        public Field this[object Index]
        {
            get
            {
                if (Index is string)
                {
                    foreach (Field f in elenco)
                        if (string.Equals(f.Name, (string)Index, StringComparison.OrdinalIgnoreCase)) return f;
                }
                else
                {
                    int i = Conversions.ToInteger(Index);
                    if (i >= 0 && i < elenco.Count) return elenco[i];
                }
                throw Errori.NonTrovato();
            }
        }

        public IEnumerator GetEnumerator()
        {
            return elenco.GetEnumerator();
        }
    }

    public class Field
    {
        private readonly Recordset rs;
        private readonly int indice;

        internal Field(Recordset rs, int indice, string nome)
        {
            this.rs = rs;
            this.indice = indice;
            Name = nome;
        }

        public string Name { get; private set; }

        // The ADO type of the column, from its declared type (a computed or CSV column is text).
        public DataTypeEnum Type
        {
            get { return rs.TipoCampo(indice); }
        }

        public object Value
        {
            get { return rs.Leggi(indice); }
            set { rs.Scrivi(indice, value); }
        }
    }

    // Messaggi degli errori di ADO.
    internal static class Errori
    {
        internal static Exception Aperto() { return new InvalidOperationException("Operation is not allowed when the object is open."); }
        internal static Exception Chiuso() { return new InvalidOperationException("Operation is not allowed when the object is closed."); }
        internal static Exception Eof() { return new InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record."); }
        internal static Exception NonTrovato() { return new IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal."); }
        internal static Exception NonAggiornabile() { return new InvalidOperationException("Current Recordset does not support updating."); }
    }
}
