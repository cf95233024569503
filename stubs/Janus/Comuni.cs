// Stand-in for the commercial Janus WinForms controls: namespaces that the program only imports,
// and the shared enums of Janus.Windows.UI and Janus.Windows.UI.Dock.
// Only the members the Intrastat2013 code calls are here.

namespace Janus.Windows
{
    /// <summary>Segnaposto: il programma importa solo lo spazio dei nomi.</summary>
    public static class Segnaposto { }
}

namespace Janus.Data
{
    /// <summary>Segnaposto: il programma importa solo lo spazio dei nomi.</summary>
    public static class Segnaposto { }
}

namespace Janus.Windows.GridEX.EditControls
{
    /// <summary>Segnaposto: il programma importa solo lo spazio dei nomi.</summary>
    public static class Segnaposto { }
}

namespace Janus.Windows.UI
{
    /// <summary>Default = 0, True = 1, False = 2 (il codice converte interi 1/2 in questo tipo).</summary>
    public enum InheritableBoolean { Default = 0, True = 1, False = 2 }

    public enum VisualStyle { Office2003, Office2007, Office2010, VS2005 }

    public enum DropDownAnimation { Fade }
}

namespace Janus.Windows.UI.Dock
{
    public enum PanelVisualStyle { Office2003, Office2007, Office2010 }
}
