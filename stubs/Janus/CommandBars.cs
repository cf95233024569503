// Stand-in for the commercial Janus command bars (namespace Janus.Windows.UI.CommandBars): a
// command manager with master commands, menu bars and toolbars shown as MenuStrip/ToolStrip
// inside a UIRebar, and context menus shown as ContextMenuStrip. Only the members the
// Intrastat2013 code calls are here.
//
// Le voci delle barre e dei menu sono istanze che hanno solo la Key: testo, immagine, tasto
// rapido, abilitazione e figli dei popup si leggono dal comando "master" con la stessa Key in
// UICommandManager.Commands. Un clic (o il tasto rapido del master, intercettato sul form
// ContainerControl) genera CommandClick sulla barra o sul menu che contiene la voce, mai se il
// comando e' disabilitato. UICommand.PerformClick() fa lo stesso da codice (per le prove).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Janus.Windows.UI;

namespace Janus.Windows.UI.CommandBars
{
    public enum CommandType { Command, Separator, MenuPopup }
    public enum CommandStyle { ImagePast, Image }
    public enum CommandBarType { ToolBar, MenuBar, Menu }
    public enum View { HSeparators }

    public delegate void CommandEventHandler(object sender, CommandEventArgs e);

    public class CommandEventArgs : EventArgs
    {
        public CommandEventArgs(UICommand command) { Command = command; }
        public UICommand Command { get; private set; }
    }

    public class UICommand
    {
        private InheritableBoolean enabled;

        public UICommand(string key)
        {
            Key = key;
            ImageIndex = -1;
            Commands = new UICommandCollection(this);
        }

        /// <summary>Il gestore, solo per i comandi master (quelli in UICommandManager.Commands).</summary>
        internal UICommandManager Manager;
        /// <summary>La barra, il menu contestuale o il popup che contiene questa istanza.</summary>
        internal object Contenitore;

        public string Key { get; set; }
        public string Name { get; set; }
        public string Text { get; set; }
        public string ToolTipText { get; set; }
        public int ImageIndex { get; set; }
        public string ImageKey { get; set; }
        public Shortcut Shortcut { get; set; }
        public CommandType CommandType { get; set; }
        public UICommandCollection Commands { get; private set; }

        public InheritableBoolean Enabled
        {
            get { return enabled; }
            set
            {
                enabled = value;
                if (Manager != null) Manager.AggiornaStato(Key);
            }
        }

        /// <summary>Sempre uguale a Enabled &lt;&gt; False.</summary>
        public bool IsEnabled
        {
            get { return enabled != InheritableBoolean.False; }
            set { Enabled = value ? InheritableBoolean.True : InheritableBoolean.False; }
        }

        /// <summary>
        /// Come un clic: su un master genera CommandClick sulla prima barra o menu contestuale che
        /// ne contiene la Key (come il tasto rapido); su un'istanza, sulla barra o sul menu che la
        /// contiene. Non fa nulla se il comando e' disabilitato.
        /// </summary>
        public void PerformClick()
        {
            if (Manager != null) { Manager.Esegui(this); return; }
            UICommand c = this;
            while (c != null && c.Contenitore is UICommand) c = (UICommand)c.Contenitore;
            if (c == null) return;
            if (c.Contenitore is UICommandBar) ((UICommandBar)c.Contenitore).Scatta(this);
            else if (c.Contenitore is UIContextMenu) ((UIContextMenu)c.Contenitore).Scatta(this);
        }
    }

    public class UICommandCollection : IEnumerable
    {
        private readonly List<UICommand> lista = new List<UICommand>();
        private readonly object proprietario;

        internal UICommandCollection(object proprietario) { this.proprietario = proprietario; }

        public int Count { get { return lista.Count; } }
        public UICommand this[int index] { get { return lista[index]; } }

        public UICommand this[string key]
        {
            get
            {
                foreach (UICommand c in lista) if (c.Key == key) return c;
                return null;
            }
        }

        public void AddRange(UICommand[] commands)
        {
            foreach (UICommand c in commands)
            {
                if (proprietario is UICommandManager) c.Manager = (UICommandManager)proprietario;
                else c.Contenitore = proprietario;
                lista.Add(c);
            }
        }

        public IEnumerator GetEnumerator() { return lista.GetEnumerator(); }
    }

    public class UICommandBarCollection : IEnumerable
    {
        private readonly List<UICommandBar> lista = new List<UICommandBar>();

        public int Count { get { return lista.Count; } }
        public UICommandBar this[int index] { get { return lista[index]; } }

        public void AddRange(UICommandBar[] bars) { lista.AddRange(bars); }

        public IEnumerator GetEnumerator() { return lista.GetEnumerator(); }
    }

    public class UIContextMenuCollection : IEnumerable
    {
        private readonly List<UIContextMenu> lista = new List<UIContextMenu>();

        public int Count { get { return lista.Count; } }
        public UIContextMenu this[int index] { get { return lista[index]; } }

        public void AddRange(UIContextMenu[] menus) { lista.AddRange(menus); }

        public IEnumerator GetEnumerator() { return lista.GetEnumerator(); }
    }

    public class UICommandManager : Component, ISupportInitialize
    {
        private readonly Dictionary<Control, UIContextMenu> menuContestuali = new Dictionary<Control, UIContextMenu>();
        private ContainerControl contenitore;

        public UICommandManager(IContainer container)
        {
            if (container != null) container.Add(this);
            Commands = new UICommandCollection(this);
            CommandBars = new UICommandBarCollection();
            ContextMenus = new UIContextMenuCollection();
            EditContextMenu = new UIContextMenu();
        }

        public UICommandCollection Commands { get; private set; }
        public UICommandBarCollection CommandBars { get; private set; }
        public UIContextMenuCollection ContextMenus { get; private set; }
        public UIContextMenu EditContextMenu { get; private set; }
        public UIRebar TopRebar { get; set; }
        public UIRebar BottomRebar { get; set; }
        public UIRebar LeftRebar { get; set; }
        public UIRebar RightRebar { get; set; }
        /// <summary>
        /// Only stored: this stub shows no built-in texts of its own, so the data has no effect.
        /// </summary>
        public string BuiltInTextsData { get; set; }
        public Guid Id { get; set; }
        public ImageList ImageList { get; set; }
        /// <summary>
        /// Only stored: the bars and menus are drawn as plain ToolStrip controls, whatever style is
        /// set here.
        /// </summary>
        public VisualStyle VisualStyle { get; set; }

        /// <summary>Il form: i tasti rapidi dei comandi vengono intercettati sui suoi tasti.</summary>
        public ContainerControl ContainerControl
        {
            get { return contenitore; }
            set
            {
                Form vecchio = contenitore as Form;
                if (vecchio != null) vecchio.KeyDown -= Form_KeyDown;
                contenitore = value;
                Form f = value as Form;
                if (f != null)
                {
                    f.KeyPreview = true;
                    // Shortcuts are matched only through this KeyDown handler, so a
                    // ContainerControl that is not a Form gets no command shortcuts in this stub.
                    f.KeyDown += Form_KeyDown;
                }
            }
        }

        /// <summary>Il clic destro sul controllo (o su un suo figlio) apre il menu.</summary>
        public void SetContextMenu(Control control, UIContextMenu contextMenu)
        {
            bool giaAgganciato = menuContestuali.ContainsKey(control);
            menuContestuali[control] = contextMenu;
            if (!giaAgganciato) Aggancia(control, control);
        }

        /// <summary>
        /// Both calls do nothing here, so commands and bars can be added in any order before the
        /// bars are built.
        /// </summary>
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        private void Aggancia(Control c, Control radice)
        {
            c.MouseUp += delegate(object s, MouseEventArgs e)
            {
                UIContextMenu m;
                if (e.Button == MouseButtons.Right && menuContestuali.TryGetValue(radice, out m) && m != null)
                    m.Mostra((Control)s, e.Location);
            };
            foreach (Control figlio in c.Controls) Aggancia(figlio, radice);
        }

        private void Form_KeyDown(object sender, KeyEventArgs e)
        {
            foreach (UICommand c in Commands)
            {
                if (c.Shortcut == Shortcut.None || (Keys)c.Shortcut != e.KeyData) continue;
                if (!c.IsEnabled) return;
                if (Esegui(c))
                {
                    e.Handled = true;
                    e.SuppressKeyPress = true;
                }
                return;
            }
        }

        /// <summary>CommandClick sulla prima barra o menu contestuale che contiene la Key.</summary>
        internal bool Esegui(UICommand master)
        {
            if (!master.IsEnabled) return false;
            foreach (UICommandBar b in CommandBars)
            {
                UICommand i = Cerca(b.Commands, master.Key, 0);
                if (i != null) { b.Scatta(i); return true; }
            }
            foreach (UIContextMenu m in ContextMenus)
            {
                UICommand i = Cerca(m.Commands, master.Key, 0);
                if (i != null) { m.Scatta(i); return true; }
            }
            return false;
        }

        private UICommand Cerca(UICommandCollection comandi, string key, int livello)
        {
            if (livello > 10) return null;
            foreach (UICommand c in comandi)
            {
                if (c.Key == key && c.CommandType != CommandType.Separator) return c;
                UICommandCollection figli = Figli(c);
                if (figli != null)
                {
                    UICommand t = Cerca(figli, key, livello + 1);
                    if (t != null) return t;
                }
            }
            return null;
        }

        internal UICommand Master(UICommand istanza)
        {
            return istanza.Manager != null ? istanza : Commands[istanza.Key];
        }

        internal UICommandCollection Figli(UICommand istanza)
        {
            if (istanza.Commands.Count > 0) return istanza.Commands;
            UICommand m = Master(istanza);
            return m != null && m != istanza && m.Commands.Count > 0 ? m.Commands : null;
        }

        internal bool Abilitato(UICommand istanza)
        {
            UICommand m = Master(istanza);
            return (m ?? istanza).IsEnabled;
        }

        internal void AggiornaStato(string key)
        {
            // Only command bars are refreshed. A context menu is rebuilt from the master commands
            // each time it opens, so it shows the current state anyway.
            foreach (UICommandBar b in CommandBars) b.AggiornaStato(key);
        }

        // ---- costruzione delle voci ----

        internal void CreaVoci(ToolStripItemCollection dest, UICommandCollection comandi, bool barraStrumenti,
            CommandStyle stile, Action<UICommand> clic, List<KeyValuePair<ToolStripItem, string>> voci, int livello)
        {
            if (livello > 10) return;
            foreach (UICommand c in comandi)
            {
                UICommand m = Master(c) ?? c;
                if (c.CommandType == CommandType.Separator || m.CommandType == CommandType.Separator)
                {
                    dest.Add(new ToolStripSeparator());
                    continue;
                }
                string testo = !string.IsNullOrEmpty(c.Text) ? c.Text : (!string.IsNullOrEmpty(m.Text) ? m.Text : c.Key);
                string tip = !string.IsNullOrEmpty(c.ToolTipText) ? c.ToolTipText : m.ToolTipText;
                Image img = Immagine(c, m);
                UICommandCollection figli = Figli(c);
                ToolStripItem voce;
                if (figli != null || m.CommandType == CommandType.MenuPopup)
                {
                    ToolStripDropDownItem popup = barraStrumenti ? (ToolStripDropDownItem)new ToolStripDropDownButton() : new ToolStripMenuItem();
                    if (figli != null) CreaVoci(popup.DropDownItems, figli, false, stile, clic, voci, livello + 1);
                    voce = popup;
                }
                else
                {
                    ToolStripItem foglia = barraStrumenti ? (ToolStripItem)new ToolStripButton() : new ToolStripMenuItem();
                    UICommand istanza = c;
                    foglia.Click += delegate { clic(istanza); };
                    ToolStripMenuItem mi = foglia as ToolStripMenuItem;
                    if (mi != null && m.Shortcut != Shortcut.None)
                        mi.ShortcutKeyDisplayString = TypeDescriptor.GetConverter(typeof(Keys)).ConvertToString((Keys)m.Shortcut);
                    voce = foglia;
                }
                voce.Text = testo;
                voce.ToolTipText = tip;
                voce.Image = img;
                if (barraStrumenti)
                    voce.DisplayStyle = img == null ? ToolStripItemDisplayStyle.Text
                        : (stile == CommandStyle.Image ? ToolStripItemDisplayStyle.Image : ToolStripItemDisplayStyle.ImageAndText);
                voce.Enabled = Abilitato(c);
                dest.Add(voce);
                voci.Add(new KeyValuePair<ToolStripItem, string>(voce, c.Key));
            }
        }

        private Image Immagine(UICommand c, UICommand m)
        {
            if (ImageList == null) return null;
            int i = c.ImageIndex >= 0 ? c.ImageIndex : m.ImageIndex;
            string k = !string.IsNullOrEmpty(c.ImageKey) ? c.ImageKey : m.ImageKey;
            try
            {
                if (i >= 0 && i < ImageList.Images.Count) return ImageList.Images[i];
                if (!string.IsNullOrEmpty(k) && ImageList.Images.ContainsKey(k)) return ImageList.Images[k];
            }
            catch (Exception) { }
            return null;
        }
    }

    public class UICommandBar : Control, ISupportInitialize
    {
        private ToolStrip strip;
        private readonly List<KeyValuePair<ToolStripItem, string>> voci = new List<KeyValuePair<ToolStripItem, string>>();

        public UICommandBar()
        {
            Commands = new UICommandCollection(this);
        }

        public CommandBarType CommandBarType { get; set; }
        public UICommandManager CommandManager { get; set; }
        public UICommandCollection Commands { get; private set; }
        public CommandStyle CommandsStyle { get; set; }
        public bool FullRow { get; set; }
        public string Key { get; set; }
        public int RowIndex { get; set; }
        /// <summary>
        /// These properties, together with AllowClose, ShowAddRemoveButton, ShowCustomizeButton and
        /// Animation below, are only stored. Built here, a bar has no grip, close or customize
        /// button and cannot be moved by the user.
        /// </summary>
        public InheritableBoolean LockCommandBar { get; set; }
        public InheritableBoolean AllowClose { get; set; }
        public InheritableBoolean ShowAddRemoveButton { get; set; }
        public InheritableBoolean ShowCustomizeButton { get; set; }
        public InheritableBoolean ShowToolTips { get; set; }
        public DropDownAnimation Animation { get; set; }
        public VisualStyle VisualStyle { get; set; }

        public event CommandEventHandler CommandClick;

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { Costruisci(); }

        protected override void OnCreateControl()
        {
            if (strip == null) Costruisci();
            base.OnCreateControl();
        }

        internal void Costruisci()
        {
            if (strip != null)
            {
                Controls.Remove(strip);
                strip.Dispose();
            }
            voci.Clear();
            bool menu = CommandBarType != CommandBarType.ToolBar;
            strip = menu ? new MenuStrip() : new ToolStrip();
            strip.Dock = DockStyle.Fill;
            strip.GripStyle = ToolStripGripStyle.Hidden;
            // Both Default and True show tooltips; only False hides them.
            strip.ShowItemToolTips = ShowToolTips != InheritableBoolean.False;
            // With no CommandManager, a throwaway manager without master commands or ImageList is
            // used. The items then take text only from their own Text or Key and show no images.
            UICommandManager man = CommandManager ?? new UICommandManager(null);
            man.CreaVoci(strip.Items, Commands, !menu, CommandsStyle, Scatta, voci, 0);
            Controls.Add(strip);
            Height = strip.PreferredSize.Height;
        }

        internal void AggiornaStato(string key)
        {
            if (CommandManager == null) return;
            UICommand m = CommandManager.Commands[key];
            if (m == null) return;
            foreach (KeyValuePair<ToolStripItem, string> kv in voci)
                if (kv.Value == key) kv.Key.Enabled = m.IsEnabled;
        }

        internal void Scatta(UICommand istanza)
        {
            bool abilitato = CommandManager != null ? CommandManager.Abilitato(istanza) : istanza.IsEnabled;
            if (!abilitato) return;
            CommandEventHandler h = CommandClick;
            if (h != null) h(this, new CommandEventArgs(istanza));
        }
    }

    public class UIContextMenu : Component, ISupportInitialize
    {
        public UIContextMenu()
        {
            Commands = new UICommandCollection(this);
        }

        public UICommandManager CommandManager { get; set; }
        public UICommandCollection Commands { get; private set; }
        public string Key { get; set; }
        public View View { get; set; }
        public VisualStyle VisualStyle { get; set; }

        public event CommandEventHandler CommandClick;

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        internal void Mostra(Control control, Point punto)
        {
            ContextMenuStrip cms = new ContextMenuStrip();
            UICommandManager man = CommandManager ?? new UICommandManager(null);
            man.CreaVoci(cms.Items, Commands, false, CommandStyle.ImagePast, Scatta, new List<KeyValuePair<ToolStripItem, string>>(), 0);
            // A new ContextMenuStrip is built on every opening. It is disposed after it closes,
            // through BeginInvoke, so it is not disposed inside its own Closed event.
            cms.Closed += delegate { control.BeginInvoke((MethodInvoker)cms.Dispose); };
            cms.Show(control, punto);
        }

        internal void Scatta(UICommand istanza)
        {
            bool abilitato = CommandManager != null ? CommandManager.Abilitato(istanza) : istanza.IsEnabled;
            if (!abilitato) return;
            CommandEventHandler h = CommandClick;
            if (h != null) h(this, new CommandEventArgs(istanza));
        }
    }

    /// <summary>Contenitore delle barre: le impila per RowIndex, a tutta larghezza.</summary>
    public class UIRebar : Control, ISupportInitialize
    {
        public UIRebar()
        {
            CommandBars = new UICommandBarCollection();
        }

        public UICommandBarCollection CommandBars { get; private set; }
        public UICommandManager CommandManager { get; set; }
        public VisualStyle VisualStyle { get; set; }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            List<UICommandBar> barre = new List<UICommandBar>();
            foreach (Control c in Controls) if (c is UICommandBar) barre.Add((UICommandBar)c);
            // Every bar takes a whole row, ordered by RowIndex, whatever FullRow says. Bars never
            // share a row in this stub.
            barre.Sort(delegate(UICommandBar a, UICommandBar b) { return a.RowIndex.CompareTo(b.RowIndex); });
            int y = 0;
            foreach (UICommandBar b in barre)
            {
                b.SetBounds(0, y, ClientSize.Width, b.Height);
                y += b.Height;
            }
            if (barre.Count > 0 && (Dock == DockStyle.Top || Dock == DockStyle.Bottom) && Height != y) Height = y;
            base.OnLayout(levent);
        }
    }
}
