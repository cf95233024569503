using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DllModelli2013
{
    [StandardModule]
    internal sealed class basCostanti
    {
        /// <summary>
        /// Set once, when the module's static fields are first initialized, so every print shares
        /// the same date.
        /// </summary>
        public static string DataStampa = DateAndTime.Now.ToString();

        public static ADODB.Connection Base = new ADODB.ConnectionClass();

        public static void ApriDataBase(string Connessione)
        {
            // Each call replaces Base with a new connection; the previous one is not closed here.
            Base = new ADODB.ConnectionClass();
            Base.ConnectionString = Connessione;
            Base.Open("", "", "", -1);
        }

        public static string FormattaADestra(string SS, short L)
        {
            try
            {
                if (L > 0)
                {
                    bool flag = Strings.Len(SS) != (int)L;
                    if (flag)
                    {
                        // Cannot overflow here: L is positive and Len is non-negative, so L minus
                        // Len fits in a short. Longer text gives a negative count and is returned
                        // unchanged, never truncated.
                        short num = checked((short)((int)L - Strings.Len(SS)));
                        flag = num > 0;
                        if (flag)
                        {
                            // Example: SS "42", L 5 gives three spaces and "   42".
                            SS = Strings.Space(checked((int)L - Strings.Len(SS))) + SS;
                        }
                    }
                }
            }
            catch (Exception projectError)
            {
                // Any error is recorded and cleared at once, so the caller gets SS unchanged.
                ProjectData.SetProjectError(projectError);
                ProjectData.ClearProjectError();
            }
            return SS;
        }
    }
}
