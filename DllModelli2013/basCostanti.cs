/*
 * Keeps module-wide state: a print timestamp taken when the class initializes, and one shared
 * ADODB connection that ApriDataBase replaces and opens from a connection string. FormattaADestra
 * right-aligns text with leading spaces.
 */
using System;
using Microsoft.VisualBasic;

namespace DllModelli2013
{
    internal static class basCostanti
    {
        public static string DataStampa = DateAndTime.Now.ToString();

        public static ADODB.Connection Base = new ADODB.ConnectionClass();

        /// <summary>
        /// Assigns a new connection to Base before opening it, so later users of Base get this one.
        /// </summary>
        public static void ApriDataBase(string Connessione)
        {
            Base = new ADODB.ConnectionClass();
            Base.ConnectionString = Connessione;
            Base.Open();
        }

        public static string FormattaADestra(string SS, short L)
        {
            try
            {
                // A zero or negative width returns SS as passed.
                if (L > 0)
                {
                    if (Strings.Len(SS) != L)
                    {
                        // Longer text gives a negative count and is returned unchanged, never
                        // truncated.
                        if (L - Strings.Len(SS) > 0)
                        {
                            // Example: "42" with L = 5 becomes "   42".
                            SS = Strings.Space(L - Strings.Len(SS)) + SS;
                        }
                    }
                }
            }
            catch (Exception)
            {
                // Any error leaves SS unchanged for the caller.
            }
            return SS;
        }
    }
}
