/*
 * Compares this assembly with the process's entry assembly. IrDrošs is true only when both have
 * the same major and minor version and their full names contain the expected names. The other
 * classes call it as a gate before acting.
 */
using System;
using System.Reflection;


namespace Zalktis_C
{
    public class DLLSecurity
    {
        internal static bool IrDrošs()
        {
            bool atgrieztais = false;

            int masmaj = Assembly.GetExecutingAssembly().GetName().Version.Major;
            int masmin = Assembly.GetExecutingAssembly().GetName().Version.Minor;
            string jauktsnosaukums = Assembly.GetExecutingAssembly().GetName().FullName;

            int izsmaj = Assembly.GetEntryAssembly().GetName().Version.Major;
            int izsmin = Assembly.GetEntryAssembly().GetName().Version.Minor;
            string jauktsnosaukumsexe = Assembly.GetEntryAssembly().GetName().FullName;

            if (masmaj == izsmaj && masmin == izsmin
               && jauktsnosaukums.Contains("Zalktis_C") && jauktsnosaukumsexe.Contains("Zalktis"))
            {
                atgrieztais = true;
            }

            return atgrieztais;
        }
    }
}
