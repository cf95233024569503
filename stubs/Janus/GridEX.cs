// Stand-in for the commercial Janus GridEX grid (namespace Janus.Windows.GridEX), built on a
// WinForms DataGridView in virtual mode. Only the members the Intrastat2013 code calls are here.
//
// Modello dei dati:
// - non legato (AddItem/ClearItems): le righe tengono i valori per posizione di colonna;
// - legato (SetDataBinding(DataSet, "TABELLA") o SetDataBinding(DataTable, "")): la griglia
//   fotografa le righe della tabella a SetDataBinding e a ogni Refetch; le righe aggiunte
//   direttamente alla tabella si vedono solo dopo Refetch, mentre GridEXRow.Delete toglie
//   subito la riga (DataRow.Delete) e RowCount scende.
// - FilterCondition (BeginsWith, senza distinzione di maiuscole) filtra le righe in entrambi i
//   modi; RowCount, Row e SelectedItems seguono le righe filtrate.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using System.Xml;

namespace Janus.Windows.GridEX
{
    public enum BoundMode { Bound, UnBound }
    public enum InheritableBoolean { Default = 0, True = 1, False = 2 }
    public enum TextAlignment { Near, Center, Far }
    public enum FormatMode { Automatic }
    public enum FilterRowButtonStyle { ConditionOperatorDropDown, FormulaBuilderButton }
    public enum FilterRowUpdateMode { WhenValueChanges, WhileTyping }
    public enum EnterKeyBehavior { NextCell, TabToNextControlVerticalFirstColumn }
    public enum SortIndicator { Ascending }
    public enum ConditionOperator { BeginsWith }
    public enum GridEXBuiltInText { GroupByBoxInfoText, NoDataInfoText }
    public enum FitColumnsMode { SizingColumns }
    public enum VisualStyle { Office2007, Office2010 }

    public delegate void RowActionEventHandler(object sender, RowActionEventArgs e);
    public delegate void RowLoadEventHandler(object sender, RowLoadEventArgs e);

    public class RowActionEventArgs : EventArgs
    {
        public RowActionEventArgs(GridEXRow row) { Row = row; }
        public GridEXRow Row { get; private set; }
    }

    public class RowLoadEventArgs : EventArgs
    {
    }

    /// <summary>
    /// Disposizione delle colonne. Il formato letto e' solo questo:
    /// &lt;GridEXLayoutData&gt;&lt;RootTable&gt;&lt;Columns&gt;&lt;Column Key="..." Caption="..." Width="80" Visible="True"/&gt;...
    /// (Caption, Width e Visible facoltativi); senza &lt;Columns&gt; non definisce colonne.
    /// </summary>
    public class GridEXLayout
    {
        public string LayoutString { get; set; }
    }

    public class GridEXFormatStyle
    {
        private TextAlignment allineamento;

        internal GridEXFormatStyle(GridEX grid) { this.grid = grid; }

        private readonly GridEX grid;

        public TextAlignment TextAlignment
        {
            get { return allineamento; }
            set { allineamento = value; grid.AggiornaColonne(); }
        }
    }

    public class GridEXFilterCondition
    {
        public GridEXFilterCondition(GridEXColumn column, ConditionOperator conditionOperator, object value)
        {
            Column = column;
            ConditionOperator = conditionOperator;
            Value1 = value;
        }

        internal GridEXColumn Column;
        internal ConditionOperator ConditionOperator;
        internal object Value1;
    }

    public class GridEXColumn
    {
        private bool visible = true;
        private int width = 100;
        private TextAlignment allineamento;

        internal GridEXColumn(string key) { this.key = key; }

        internal GridEXTable Table;
        internal string Caption;

        private string key, dataMember;

        public string Key
        {
            get { return key; }
            set { key = value; if (Table != null && Table.Grid != null) Table.Grid.AggiornaColonne(); }
        }

        public string DataMember
        {
            get { return dataMember; }
            set { dataMember = value; if (Table != null && Table.Grid != null) Table.Grid.SvuotaCache(); }
        }
        public string FormatString { get; set; }
        public FormatMode FormatMode { get; set; }
        public SortIndicator SortIndicator { get; set; }
        public bool AllowSort { get; set; }

        public bool Visible
        {
            get { return visible; }
            set { visible = value; Cambiata(); }
        }

        public int Width
        {
            get { return width; }
            set { width = value; Cambiata(); }
        }

        public TextAlignment TextAlignment
        {
            get { return allineamento; }
            set { allineamento = value; Cambiata(); }
        }

        private void Cambiata()
        {
            if (Table != null && Table.Grid != null) Table.Grid.AggiornaColonne();
        }
    }

    public class GridEXColumnCollection : IEnumerable
    {
        private readonly List<GridEXColumn> lista = new List<GridEXColumn>();
        private readonly GridEXTable tabella;

        internal GridEXColumnCollection(GridEXTable tabella) { this.tabella = tabella; }

        public int Count { get { return lista.Count; } }

        public GridEXColumn this[int index] { get { return lista[index]; } }

        public GridEXColumn this[string key]
        {
            get
            {
                int i = IndexOf(key);
                return i < 0 ? null : lista[i];
            }
        }

        public GridEXColumn Add(string key)
        {
            GridEXColumn c = new GridEXColumn(key);
            Aggiungi(c);
            return c;
        }

        internal void Aggiungi(GridEXColumn c)
        {
            c.Table = tabella;
            lista.Add(c);
            tabella.Grid.AggiornaColonne();
        }

        public void Clear()
        {
            foreach (GridEXColumn c in lista) c.Table = null;
            lista.Clear();
            tabella.Grid.AggiornaColonne();
        }

        internal int IndexOf(GridEXColumn c)
        {
            int i = lista.IndexOf(c);
            return i >= 0 || c == null ? i : IndexOf(c.Key);
        }

        internal int IndexOf(string key)
        {
            for (int i = 0; i < lista.Count; i++)
                if (string.Equals(lista[i].Key, key, StringComparison.OrdinalIgnoreCase)) return i;
            return -1;
        }

        public IEnumerator GetEnumerator() { return lista.GetEnumerator(); }
    }

    public class GridEXTable
    {
        private GridEXFilterCondition filtro;

        internal GridEXTable(GridEX grid)
        {
            Grid = grid;
            Columns = new GridEXColumnCollection(this);
            HeaderFormatStyle = new GridEXFormatStyle(grid);
        }

        internal GridEX Grid;

        public GridEXColumnCollection Columns { get; private set; }
        public int HeaderLines { get; set; }

        public GridEXFormatStyle HeaderFormatStyle { get; private set; }

        public GridEXFilterCondition FilterCondition
        {
            get { return filtro; }
            set { filtro = value; Grid.FiltraERinfresca(true); }
        }
    }

    public class GridEXCell
    {
        private readonly GridEXRow riga;
        private readonly int indice;

        internal GridEXCell(GridEXRow riga, int indice) { this.riga = riga; this.indice = indice; }

        public object Value
        {
            get { return riga.Valore(indice); }
            set { riga.Scrivi(indice, value); }
        }

        /// <summary>Il testo mostrato: il valore passato per FormatString della colonna.</summary>
        public string Text { get { return riga.Grid.Testo(riga, indice); } }
    }

    public class GridEXCellCollection
    {
        private readonly GridEXRow riga;

        internal GridEXCellCollection(GridEXRow riga) { this.riga = riga; }

        /// <summary>Per posizione su tutte le colonne di RootTable, nascoste comprese.</summary>
        public GridEXCell this[int index] { get { return new GridEXCell(riga, index); } }
    }

    public class GridEXRow
    {
        internal readonly GridEX Grid;
        internal readonly DataRow DataRow;
        private readonly List<object> valori;
        private Dictionary<int, object> inModifica;

        internal GridEXRow(GridEX grid, DataRow dataRow, object[] valori)
        {
            Grid = grid;
            DataRow = dataRow;
            if (dataRow == null) this.valori = new List<object>(valori ?? new object[0]);
            Cells = new GridEXCellCollection(this);
        }

        public GridEXCellCollection Cells { get; private set; }

        public void BeginEdit()
        {
            if (DataRow != null) inModifica = new Dictionary<int, object>();
        }

        /// <summary>Per una riga legata, i valori scritti dopo BeginEdit arrivano alla DataRow qui.</summary>
        public void EndEdit()
        {
            if (inModifica != null)
            {
                Dictionary<int, object> m = inModifica;
                inModifica = null;
                foreach (KeyValuePair<int, object> kv in m) Scrivi(kv.Key, kv.Value);
            }
            Grid.RinfrescaRighe();
        }

        /// <summary>Toglie la riga dalla griglia; una riga legata chiama DataRow.Delete().</summary>
        public void Delete()
        {
            if (DataRow != null && DataRow.RowState != DataRowState.Deleted && DataRow.RowState != DataRowState.Detached)
                DataRow.Delete();
            Grid.TogliRiga(this);
        }

        internal object Valore(int i)
        {
            if (DataRow == null) return i < valori.Count ? valori[i] : null;
            if (inModifica != null && inModifica.ContainsKey(i)) return inModifica[i];
            DataColumn dc = Grid.ColonnaDati(DataRow.Table, i);
            if (dc == null || DataRow.RowState == DataRowState.Deleted || DataRow.RowState == DataRowState.Detached) return null;
            return DataRow[dc];
        }

        internal void Scrivi(int i, object v)
        {
            if (DataRow == null)
            {
                while (valori.Count <= i) valori.Add(null);
                valori[i] = v;
                Grid.RinfrescaRighe();
                return;
            }
            if (inModifica != null) { inModifica[i] = v; return; }
            DataColumn dc = Grid.ColonnaDati(DataRow.Table, i);
            if (dc == null) return;
            DataRow[dc] = Converti(v, dc.DataType);
            Grid.RinfrescaRighe();
        }

        private static object Converti(object v, Type tipo)
        {
            if (v == null || v is DBNull) return DBNull.Value;
            if (tipo.IsInstanceOfType(v)) return v;
            string s = v as string;
            if (s != null && s.Trim().Length == 0 && tipo != typeof(string)) return DBNull.Value;
            return Convert.ChangeType(v, tipo, CultureInfo.CurrentCulture);
        }
    }

    public class GridEXSelectedItem
    {
        private readonly GridEXRow riga;

        internal GridEXSelectedItem(GridEXRow riga) { this.riga = riga; }

        public GridEXRow GetRow() { return riga; }
    }

    public class GridEXSelectedItemCollection
    {
        private readonly List<GridEXSelectedItem> lista = new List<GridEXSelectedItem>();

        internal GridEXSelectedItemCollection(GridEXRow riga)
        {
            if (riga != null) lista.Add(new GridEXSelectedItem(riga));
        }

        public int Count { get { return lista.Count; } }

        /// <summary>Lancia ArgumentOutOfRangeException se non c'e' una riga selezionata.</summary>
        public GridEXSelectedItem this[int index] { get { return lista[index]; } }
    }

    public class GridEX : Control, ISupportInitialize
    {
        private readonly DataGridView dgv;
        private readonly List<GridEXColumn> colonneMostrate = new List<GridEXColumn>();
        private List<GridEXRow> tutte = new List<GridEXRow>();
        private List<GridEXRow> visibili = new List<GridEXRow>();
        private object origine;
        private string membro;
        private int corrente = -1;
        private bool sincronizzo;
        private bool alternatingColors;
        private GridEXLayout layout;
        private DataTable tabellaCache;
        private DataColumn[] colonneCache;

        public GridEX()
        {
            RootTable = new GridEXTable(this);
            BuiltInTexts = new Dictionary<GridEXBuiltInText, string>();
            dgv = new DataGridView();
            dgv.Dock = DockStyle.Fill;
            dgv.VirtualMode = true;
            dgv.ReadOnly = true;
            dgv.AllowUserToAddRows = false;
            dgv.AllowUserToDeleteRows = false;
            dgv.AllowUserToResizeRows = false;
            dgv.MultiSelect = false;
            dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            dgv.RowHeadersWidth = 20;
            dgv.BackgroundColor = SystemColors.Window;
            dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill;
            dgv.CellValueNeeded += Dgv_CellValueNeeded;
            dgv.CellDoubleClick += Dgv_CellDoubleClick;
            dgv.CellMouseDown += Dgv_CellMouseDown;
            dgv.CurrentCellChanged += Dgv_CurrentCellChanged;
            Controls.Add(dgv);
        }

        // ---- proprieta' del Designer (valori conservati) ----
        public bool AllowColumnDrag { get; set; }
        /// <summary>
        /// These designer properties are only stored and change nothing on screen; the grid is
        /// always read-only whatever AllowEdit and AllowDelete say, and no group-by box or record
        /// navigator is drawn. GridEX uses them to turn those features on or off.
        /// </summary>
        public bool CenterSingleCard { get; set; }
        public bool ColumnAutoResize { get; set; }
        public bool DynamicFiltering { get; set; }
        public bool GroupByBoxVisible { get; set; }
        public bool RecordNavigator { get; set; }
        public bool UseCompatibleTextRendering { get; set; }
        public InheritableBoolean AllowDelete { get; set; }
        public InheritableBoolean AllowEdit { get; set; }
        public string BuiltInTextsData { get; set; }
        public string SettingsKey { get; set; }
        public FilterRowButtonStyle FilterRowButtonStyle { get; set; }
        public FilterRowUpdateMode FilterRowUpdateMode { get; set; }
        public EnterKeyBehavior EnterKeyBehavior { get; set; }
        public VisualStyle VisualStyle { get; set; }
        public Dictionary<GridEXBuiltInText, string> BuiltInTexts { get; private set; }

        public bool AlternatingColors
        {
            get { return alternatingColors; }
            set
            {
                alternatingColors = value;
                dgv.AlternatingRowsDefaultCellStyle.BackColor = value ? Color.FromArgb(240, 240, 240) : Color.Empty;
            }
        }

        /// <summary>Le colonne del layout (vedi GridEXLayout) sostituiscono quelle di RootTable.</summary>
        public GridEXLayout DesignTimeLayout
        {
            get { return layout; }
            set
            {
                layout = value;
                if (value == null || string.IsNullOrEmpty(value.LayoutString)) return;
                XmlDocument doc = new XmlDocument();
                doc.LoadXml(value.LayoutString);
                XmlNode nodo = doc.SelectSingleNode("/GridEXLayoutData/RootTable/Columns");
                if (nodo == null) return;
                RootTable.Columns.Clear();
                foreach (XmlNode n in nodo.SelectNodes("Column"))
                {
                    XmlElement el = (XmlElement)n;
                    GridEXColumn c = new GridEXColumn(el.GetAttribute("Key"));
                    if (el.HasAttribute("Caption")) c.Caption = el.GetAttribute("Caption");
                    if (el.HasAttribute("Width")) c.Width = int.Parse(el.GetAttribute("Width"), CultureInfo.InvariantCulture);
                    if (el.HasAttribute("Visible")) c.Visible = bool.Parse(el.GetAttribute("Visible"));
                    RootTable.Columns.Aggiungi(c);
                }
            }
        }

        // ---- proprieta' usate dal programma ----
        public BoundMode BoundMode { get; set; }
        public GridEXTable RootTable { get; private set; }

        /// <summary>Righe visibili (dopo il filtro).</summary>
        public int RowCount { get { return visibili.Count; } }

        /// <summary>Riga corrente; impostarla sposta anche la selezione. Fuori intervallo non fa nulla.</summary>
        public int Row
        {
            get { return corrente; }
            set
            {
                if (value < 0 || value >= visibili.Count) return;
                corrente = value;
                MostraSelezione();
            }
        }

        public GridEXSelectedItemCollection SelectedItems
        {
            get { return new GridEXSelectedItemCollection(corrente >= 0 && corrente < visibili.Count ? visibili[corrente] : null); }
        }

        public event RowActionEventHandler RowDoubleClick;
#pragma warning disable 67 // il programma vi aggancia solo un gestore vuoto
        /// <summary>
        /// This stub never raises FormattingRow, so an attached handler never runs; GridEX raises
        /// it as rows are formatted for display.
        /// </summary>
        public event RowLoadEventHandler FormattingRow;
#pragma warning restore 67

        // ---- metodi ----

        /// <summary>Riga non legata; i valori vanno per posizione su tutte le colonne, nascoste comprese.</summary>
        public GridEXRow AddItem(params object[] values)
        {
            return Aggiungi(new GridEXRow(this, null, values));
        }

        /// <summary>Aggiunge una riga non legata vuota e la restituisce.</summary>
        public GridEXRow AddItem(GridEXTable table)
        {
            return Aggiungi(new GridEXRow(this, null, null));
        }

        /// <summary>Svuota la griglia (e la scollega dai dati legati).</summary>
        public void ClearItems()
        {
            origine = null;
            membro = null;
            tutte = new List<GridEXRow>();
            FiltraERinfresca(true);
        }

        /// <summary>Lega la griglia a un DataSet (con il nome della tabella) o a una DataTable.</summary>
        public void SetDataBinding(object dataSource, string dataMember)
        {
            origine = dataSource;
            membro = dataMember;
            Refetch();
        }

        /// <summary>Rilegge le righe della tabella legata (e riapplica il filtro).</summary>
        public void Refetch()
        {
            colonneCache = null;
            if (origine != null)
            {
                List<GridEXRow> nuove = new List<GridEXRow>();
                DataTable t = Tabella();
                if (t != null)
                    foreach (DataRow r in t.Rows)
                        if (r.RowState != DataRowState.Deleted && r.RowState != DataRowState.Detached)
                            nuove.Add(new GridEXRow(this, r, null));
                tutte = nuove;
            }
            FiltraERinfresca(false);
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        // ---- interni ----

        private GridEXRow Aggiungi(GridEXRow r)
        {
            tutte.Add(r);
            if (Passa(r)) visibili.Add(r);
            RinfrescaRighe();
            return r;
        }

        internal DataTable Tabella()
        {
            DataSet ds = origine as DataSet;
            if (ds != null)
                return string.IsNullOrEmpty(membro) ? (ds.Tables.Count > 0 ? ds.Tables[0] : null) : ds.Tables[membro];
            DataView dv = origine as DataView;
            if (dv != null) return dv.Table;
            return origine as DataTable;
        }

        /// <summary>La colonna dati della colonna i: DataMember, oppure la Key (senza distinzione di maiuscole).</summary>
        internal DataColumn ColonnaDati(DataTable t, int i)
        {
            if (t == null || i < 0 || i >= RootTable.Columns.Count) return null;
            if (t != tabellaCache || colonneCache == null || colonneCache.Length != RootTable.Columns.Count)
            {
                colonneCache = new DataColumn[RootTable.Columns.Count];
                for (int k = 0; k < colonneCache.Length; k++)
                {
                    GridEXColumn c = RootTable.Columns[k];
                    string nome = string.IsNullOrEmpty(c.DataMember) ? c.Key : c.DataMember;
                    colonneCache[k] = nome != null && t.Columns.Contains(nome) ? t.Columns[nome] : null;
                }
                tabellaCache = t;
            }
            return colonneCache[i];
        }

        internal void SvuotaCache() { colonneCache = null; }

        internal string Testo(GridEXRow r, int i)
        {
            object v = r.Valore(i);
            if (v == null || v is DBNull) return "";
            string f = i < RootTable.Columns.Count ? RootTable.Columns[i].FormatString : null;
            if (!string.IsNullOrEmpty(f)) return string.Format(CultureInfo.CurrentCulture, f, v);
            return Convert.ToString(v, CultureInfo.CurrentCulture);
        }

        internal IList<GridEXColumn> ColonneMostrate { get { return colonneMostrate; } }
        internal IList<GridEXRow> RigheVisibili { get { return visibili; } }

        private bool Passa(GridEXRow r)
        {
            GridEXFilterCondition f = RootTable.FilterCondition;
            if (f == null) return true;
            string cerca = f.Value1 == null || f.Value1 is DBNull ? "" : Convert.ToString(f.Value1, CultureInfo.CurrentCulture);
            if (cerca.Length == 0) return true;
            int i = RootTable.Columns.IndexOf(f.Column);
            if (i < 0) return true;
            object v = r.Valore(i);
            string s = v == null || v is DBNull ? "" : Convert.ToString(v, CultureInfo.CurrentCulture);
            return s.StartsWith(cerca, StringComparison.OrdinalIgnoreCase);
        }

        internal void FiltraERinfresca(bool primaRiga)
        {
            List<GridEXRow> v = new List<GridEXRow>();
            foreach (GridEXRow r in tutte) if (Passa(r)) v.Add(r);
            visibili = v;
            if (primaRiga) corrente = -1;
            RinfrescaRighe();
        }

        internal void TogliRiga(GridEXRow r)
        {
            tutte.Remove(r);
            visibili.Remove(r);
            RinfrescaRighe();
        }

        internal void AggiornaColonne()
        {
            colonneCache = null;
            colonneMostrate.Clear();
            dgv.RowCount = 0;
            dgv.Columns.Clear();
            DataGridViewContentAlignment intest = RootTable.HeaderFormatStyle.TextAlignment == TextAlignment.Center
                ? DataGridViewContentAlignment.MiddleCenter : DataGridViewContentAlignment.MiddleLeft;
            dgv.ColumnHeadersDefaultCellStyle.Alignment = intest;
            foreach (GridEXColumn c in RootTable.Columns)
            {
                if (!c.Visible) continue;
                DataGridViewTextBoxColumn col = new DataGridViewTextBoxColumn();
                col.HeaderText = c.Caption ?? c.Key;
                // Columns never sort on a header click here, whatever AllowSort and SortIndicator
                // hold; in GridEX a header click sorts the rows when sorting is allowed.
                col.SortMode = DataGridViewColumnSortMode.NotSortable;
                col.FillWeight = Math.Max(1, c.Width);
                col.Width = Math.Max(5, c.Width);
                col.HeaderCell.Style.Alignment = intest;
                if (c.TextAlignment == TextAlignment.Far) col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                else if (c.TextAlignment == TextAlignment.Center) col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                dgv.Columns.Add(col);
                colonneMostrate.Add(c);
            }
            RinfrescaRighe();
        }

        internal void RinfrescaRighe()
        {
            if (corrente >= visibili.Count) corrente = visibili.Count - 1;
            if (corrente < 0 && visibili.Count > 0) corrente = 0;
            int n = dgv.Columns.Count > 0 ? visibili.Count : 0;
            sincronizzo = true;
            try
            {
                // Svuotare e poi riempire e' molto piu' rapido che togliere le righe una a una.
                if (n < dgv.RowCount) dgv.Rows.Clear();
                if (dgv.RowCount != n) dgv.RowCount = n;
            }
            finally { sincronizzo = false; }
            dgv.Invalidate();
            MostraSelezione();
        }

        private void MostraSelezione()
        {
            sincronizzo = true;
            try
            {
                dgv.ClearSelection();
                if (corrente >= 0 && corrente < dgv.RowCount)
                {
                    if (dgv.CurrentCell == null || dgv.CurrentCell.RowIndex != corrente)
                        dgv.CurrentCell = dgv.Rows[corrente].Cells[0];
                    dgv.Rows[corrente].Selected = true;
                }
            }
            catch (InvalidOperationException) { }
            finally { sincronizzo = false; }
        }

        private void Dgv_CellValueNeeded(object sender, DataGridViewCellValueEventArgs e)
        {
            if (e.RowIndex < 0 || e.RowIndex >= visibili.Count || e.ColumnIndex >= colonneMostrate.Count) return;
            int i = RootTable.Columns.IndexOf(colonneMostrate[e.ColumnIndex]);
            e.Value = Testo(visibili[e.RowIndex], i);
        }

        private void Dgv_CurrentCellChanged(object sender, EventArgs e)
        {
            if (sincronizzo || dgv.CurrentCell == null) return;
            corrente = dgv.CurrentCell.RowIndex;
        }

        private void Dgv_CellMouseDown(object sender, DataGridViewCellMouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right && e.RowIndex >= 0) Row = e.RowIndex;
        }

        private void Dgv_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex < 0 || e.RowIndex >= visibili.Count) return;
            Row = e.RowIndex;
            RowActionEventHandler h = RowDoubleClick;
            if (h != null) h(this, new RowActionEventArgs(visibili[e.RowIndex]));
        }
    }
}
