// Stand-in for the map host's utility library: the logger that database errors are reported to.
using System;
using System.IO;
using System.Windows.Forms;

namespace MapWinUtility
{
    public static class Logger
    {
        /// <summary>The log file, empty until StartToFile is called.</summary>
        public static string FileName = "";
        /// <summary>While true, Message also shows a message box.</summary>
        public static bool DisplayMessageBoxes = true;

        /// <summary>Starts logging to file; this stand-in takes the three flags and does not use them.</summary>
        public static void StartToFile(string file, bool flag1, bool flag2, bool flag3)
        {
            FileName = file;
        }

        public static DialogResult Message(string text, string title, MessageBoxButtons buttons, MessageBoxIcon icon, DialogResult defaultResult)
        {
            if (!string.IsNullOrEmpty(FileName)) File.AppendAllText(FileName, text + Environment.NewLine);
            return DisplayMessageBoxes ? MessageBox.Show(text, title, buttons, icon) : defaultResult;
        }
    }
}
