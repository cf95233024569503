// Stand-in for the commercial Janus WinForms controls other than the grid and the command bars:
// tabs (Janus.Windows.UI.Tab), edit controls (Janus.Windows.EditControls), the date combo
// (Janus.Windows.CalendarCombo), the status bars (Janus.Windows.UI.StatusBar and
// Janus.Windows.Ribbon). Each type is built on the plain WinForms control it acts as; only the
// members the Intrastat2013 code calls are here.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Janus.Windows.UI;
using Janus.Windows.UI.Dock;

namespace Janus.Windows.UI.Tab
{
    public enum TabVisualStyle { OutlookApp2003 }

    public delegate void TabEventHandler(object sender, TabEventArgs e);

    public class TabEventArgs : EventArgs
    {
    }

    public class UITabPage : TabPage
    {
    }

    /// <summary>Un TabControl; SelectedTabChanged segue SelectedIndexChanged (non durante BeginInit/EndInit).</summary>
    public class UITab : TabControl, ISupportInitialize
    {
        private bool inizializzo;

        /// <summary>
        /// FirstTabOffset and VisualStyle are only stored; the tabs keep the plain TabControl look.
        /// </summary>
        public int FirstTabOffset { get; set; }
        public TabVisualStyle VisualStyle { get; set; }

        public event TabEventHandler SelectedTabChanged;

        void ISupportInitialize.BeginInit() { inizializzo = true; }
        void ISupportInitialize.EndInit() { inizializzo = false; }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            TabEventHandler h = SelectedTabChanged;
            // SelectedTabChanged is not raised while the control is between BeginInit and EndInit.
            // The event arguments carry no tab, so handlers must read SelectedTab themselves.
            if (!inizializzo && h != null) h(this, new TabEventArgs());
        }
    }
}

namespace Janus.Windows.EditControls
{
    public class UIGroupBox : GroupBox, ISupportInitialize
    {
        public PanelVisualStyle VisualStyle { get; set; }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    /// <summary>Deriva da Button, cosi' vale come AcceptButton e CancelButton.</summary>
    public class UIButton : Button
    {
        /// <summary>
        /// Only stored: no tooltip is shown for the button in this stub.
        /// </summary>
        public string ToolTipText { get; set; }
        public VisualStyle VisualStyle { get; set; }
    }

    public class UICheckBox : CheckBox
    {
        public VisualStyle VisualStyle { get; set; }
    }

    public class UIRadioButton : RadioButton
    {
        public VisualStyle VisualStyle { get; set; }
    }
}

namespace Janus.Windows.CalendarCombo
{
    /// <summary>Solo Custom (= 4).</summary>
    public enum DateFormat { Custom = 4 }

    public enum VisualStyle { Office2003, Office2007 }

    public class DropDownCalendar
    {
        /// <summary>
        /// Name and VisualStyle are only stored; the drop-down is the standard DateTimePicker
        /// calendar.
        /// </summary>
        public string Name { get; set; }
        public VisualStyle VisualStyle { get; set; }
    }

    /// <summary>Un DateTimePicker: Value As Date, CustomFormat; DateFormat.Custom usa CustomFormat.</summary>
    public class CalendarCombo : DateTimePicker
    {
        private DateFormat formato;

        public CalendarCombo()
        {
            DropDownCalendar = new DropDownCalendar();
        }

        public DropDownCalendar DropDownCalendar { get; private set; }

        public DateFormat DateFormat
        {
            get { return formato; }
            set
            {
                formato = value;
                if (value == DateFormat.Custom) Format = DateTimePickerFormat.Custom;
            }
        }
    }
}

namespace Janus.Windows.UI.StatusBar
{
    public enum StatusBarPanelType { Text, ProgressBar }

    /// <summary>Un pannello: testo, oppure barra di avanzamento (valore sempre tra Min e Max).</summary>
    public class UIStatusBarPanel
    {
        private ToolStripItem elemento;
        private string testo;
        private bool visibile = true;
        private int min, max = 100, valore, larghezza = 100;
        private StatusBarPanelAutoSize autoSize;

        public StatusBarPanelType PanelType { get; set; }
        /// <summary>
        /// Only stored: no border is drawn around the panel.
        /// </summary>
        public Color BorderColor { get; set; }
        public string Key { get; set; }

        public StatusBarPanelAutoSize AutoSize
        {
            get { return autoSize; }
            set { autoSize = value; Applica(); }
        }

        public int Width
        {
            get { return larghezza; }
            set { larghezza = value; Applica(); }
        }

        public string Text
        {
            get { return testo; }
            set { testo = value; Applica(); }
        }

        public bool Visible
        {
            get { return visibile; }
            set { visibile = value; Applica(); }
        }

        public int ProgressBarMinValue
        {
            get { return min; }
            set { min = value; Applica(); }
        }

        public int ProgressBarMaxValue
        {
            get { return max; }
            set { max = value; Applica(); }
        }

        public int ProgressBarValue
        {
            get { return valore; }
            set { valore = value; Applica(); }
        }

        internal ToolStripItem Elemento()
        {
            if (elemento == null)
            {
                // PanelType is read only the first time the item is built. Changing it afterwards
                // does not swap a label for a progress bar or the other way round.
                if (PanelType == StatusBarPanelType.ProgressBar) elemento = new ToolStripProgressBar();
                else elemento = new ToolStripStatusLabel { TextAlign = ContentAlignment.MiddleLeft };
            }
            Applica();
            return elemento;
        }

        private void Applica()
        {
            if (max < min) max = min;
            // The clamping keeps ToolStripProgressBar.Value, which throws outside
            // Minimum..Maximum, in range. For example, Min 0, Max 100 and value 150 give 100;
            // setting Max to -5 with Min 0 raises Max to 0.
            valore = Math.Max(min, Math.Min(max, valore));
            if (elemento == null) return;
            elemento.Visible = visibile;
            ToolStripProgressBar pb = elemento as ToolStripProgressBar;
            if (pb != null)
            {
                pb.Minimum = min;
                pb.Maximum = max;
                pb.Value = valore;
                pb.Width = larghezza;
                return;
            }
            ToolStripStatusLabel l = (ToolStripStatusLabel)elemento;
            l.Text = testo;
            l.Spring = autoSize == StatusBarPanelAutoSize.Spring;
            if (!l.Spring) { l.AutoSize = false; l.Width = larghezza; }
        }
    }

    public class UIStatusBarPanelCollection
    {
        private readonly List<UIStatusBarPanel> lista = new List<UIStatusBarPanel>();
        private readonly UIStatusBar barra;

        internal UIStatusBarPanelCollection(UIStatusBar barra) { this.barra = barra; }

        public int Count { get { return lista.Count; } }
        public UIStatusBarPanel this[int index] { get { return lista[index]; } }

        public void AddRange(UIStatusBarPanel[] panels)
        {
            foreach (UIStatusBarPanel p in panels)
            {
                lista.Add(p);
                barra.Items.Add(p.Elemento());
            }
        }
    }

    public class UIStatusBar : StatusStrip
    {
        public UIStatusBar()
        {
            Panels = new UIStatusBarPanelCollection(this);
        }

        public UIStatusBarPanelCollection Panels { get; private set; }
        public VisualStyle VisualStyle { get; set; }
    }
}

namespace Janus.Windows.Ribbon
{
    public abstract class CommandBase
    {
        public string Key { get; set; }
        public string Name { get; set; }

        internal abstract ToolStripItem Elemento { get; }
    }

    public class LabelCommand : CommandBase
    {
        private readonly ToolStripStatusLabel etichetta = new ToolStripStatusLabel();

        public string Text
        {
            get { return etichetta.Text; }
            set { etichetta.Text = value; }
        }

        public string ImageKey
        {
            get { return etichetta.ImageKey; }
            // A ToolStripItem resolves ImageKey through its owner's ImageList. This bar never sets
            // one, and the SuperTipComponent ImageList is not linked, so the key shows no image
            // unless the strip's ImageList is set elsewhere.
            set { etichetta.ImageKey = value; }
        }

        internal override ToolStripItem Elemento { get { return etichetta; } }
    }

    /// <summary>Ospita Control (assegnato anche dopo l'aggiunta alla barra) in un pannello largo ControlWidth.</summary>
    public class ContainerControlCommand : CommandBase
    {
        private readonly Panel pannello = new Panel();
        private readonly ToolStripControlHost host;
        private Control controllo;
        private bool visibile = true;

        public ContainerControlCommand()
        {
            host = new ToolStripControlHost(pannello);
            pannello.BackColor = Color.Transparent;
        }

        public Control Control
        {
            get { return controllo; }
            set
            {
                if (controllo != null) pannello.Controls.Remove(controllo);
                controllo = value;
                if (value != null)
                {
                    value.Dock = DockStyle.Fill;
                    pannello.Controls.Add(value);
                }
            }
        }

        public int ControlWidth
        {
            get { return host.Width; }
            set { host.AutoSize = false; host.Width = value; }
        }

        public bool Visible
        {
            get { return visibile; }
            set { visibile = value; host.Visible = value; }
        }

        internal override ToolStripItem Elemento { get { return host; } }
    }

    public class CommandBaseCollection
    {
        private readonly List<CommandBase> lista = new List<CommandBase>();
        private readonly RibbonStatusBar barra;

        internal CommandBaseCollection(RibbonStatusBar barra) { this.barra = barra; }

        internal IEnumerable<CommandBase> Elenco { get { return lista; } }

        public void AddRange(CommandBase[] commands)
        {
            lista.AddRange(commands);
            barra.Ricostruisci();
        }
    }

    public class SuperTipComponent
    {
        /// <summary>
        /// Both values are only stored: this stub shows no super tooltips.
        /// </summary>
        public int AutoPopDelay { get; set; }
        public ImageList ImageList { get; set; }
    }

    /// <summary>Barra di stato: i comandi di sinistra, poi quelli di destra allineati a destra.</summary>
    public class RibbonStatusBar : StatusStrip
    {
        private readonly ToolStripStatusLabel spaziatore = new ToolStripStatusLabel { Spring = true };

        public RibbonStatusBar()
        {
            LeftPanelCommands = new CommandBaseCollection(this);
            RightPanelCommands = new CommandBaseCollection(this);
            SuperTipComponent = new SuperTipComponent();
        }

        public CommandBaseCollection LeftPanelCommands { get; private set; }
        public CommandBaseCollection RightPanelCommands { get; private set; }
        public SuperTipComponent SuperTipComponent { get; private set; }
        public bool ShowToolTips { get; set; }
        public bool UseCompatibleTextRendering { get; set; }

        internal void Ricostruisci()
        {
            // Items are cleared and refilled on every AddRange of either side, so the left
            // commands, then the spring spacer, then the right commands always keep that order.
            Items.Clear();
            foreach (CommandBase c in LeftPanelCommands.Elenco) Items.Add(c.Elemento);
            Items.Add(spaziatore);
            foreach (CommandBase c in RightPanelCommands.Elenco) Items.Add(c.Elemento);
        }
    }
}
