// Stand-in for the maker's updater (ZallaFenLiveUpdate.exe), which basModulo.ControlloAggiornamentoSito
// starts from the folder of the setting ZallaFenLiveUpdate/Costanti/PathLiveUpdate. It reads the
// program's name and release from the settings the program wrote (ZallaFenLiveUpdate/InfoProgramma
// NomeProgramma and RelProgramma), looks the program up in its own list of releases (rilasci.txt
// beside it, in the folder of the setting ZallaFenLiveUpdate/Costanti/PathLiveUpdate, one
// "program;release" a line) and shows the installed release and whether a newer one is listed.
// It downloads and installs nothing.
using System;
using System.IO;
using System.Text;
using System.Windows.Forms;
using Microsoft.VisualBasic;

class Program
{
    static void Main()
    {
        string nome = Interaction.GetSetting("ZallaFenLiveUpdate", "InfoProgramma", "NomeProgramma", "");
        string rilascio = Interaction.GetSetting("ZallaFenLiveUpdate", "InfoProgramma", "RelProgramma", "");
        long installato, ultimo = -1;
        long.TryParse(rilascio, out installato);
        string cartella = Interaction.GetSetting("ZallaFenLiveUpdate", "Costanti", "PathLiveUpdate", AppDomain.CurrentDomain.BaseDirectory);
        foreach (string riga in File.ReadAllLines(cartella + "rilasci.txt", Encoding.UTF8))
        {
            string[] campi = riga.Split(';');
            long numero;
            if (campi.Length == 2 && string.Equals(campi[0].Trim(), nome, StringComparison.OrdinalIgnoreCase) && long.TryParse(campi[1].Trim(), out numero))
                ultimo = Math.Max(ultimo, numero);
        }
        string testo = nome + ": rilascio installato " + rilascio + "." + Environment.NewLine;
        if (ultimo > installato)
            testo += "È disponibile il rilascio " + ultimo + ".";
        else
            testo += "Non ci sono aggiornamenti.";
        MessageBox.Show(testo, "ZallaFenLiveUpdate", MessageBoxButtons.OK, MessageBoxIcon.Information);
    }
}
