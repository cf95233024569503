// Stand-in for the maker's access-log program (ZallaFenLogAccesso.exe), which
// basModulo.LanciaLogDiAccesso starts at every start of the program. It appends one line (date and
// time;NomeProgramma;RelProgramma, from the settings ZallaFenLiveUpdate/InfoProgramma the program
// wrote) to accessi.log beside it, and ends. It sends nothing anywhere. "Beside it" is the folder of
// the setting ZallaFenLiveUpdate/Costanti/PathLiveUpdate, the one the program starts it from: Mono
// starts a program named by a backslash path with the current folder as its base directory.
using System;
using System.IO;
using Microsoft.VisualBasic;

class Program
{
    static void Main()
    {
        string nome = Interaction.GetSetting("ZallaFenLiveUpdate", "InfoProgramma", "NomeProgramma", "");
        string rilascio = Interaction.GetSetting("ZallaFenLiveUpdate", "InfoProgramma", "RelProgramma", "");
        string cartella = Interaction.GetSetting("ZallaFenLiveUpdate", "Costanti", "PathLiveUpdate", AppDomain.CurrentDomain.BaseDirectory);
        File.AppendAllText(cartella + "accessi.log",
            DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + ";" + nome + ";" + rilascio + Environment.NewLine);
    }
}
