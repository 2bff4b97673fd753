using System;
using System.IO;
using System.Windows.Forms;

namespace OSr
{
    internal static class Program
    {
        /// <summary>
        /// Starts the program: sets the work folder (stempdir_, which m_kl_dir and m_papka open;
        /// it ends with a separator because file names are joined straight to it) and opens Form1.
        /// </summary>
        [STAThread]
        private static void Main()
        {
            Application.EnableVisualStyles();
            Module1.stempdir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "OSr");
            Directory.CreateDirectory(Module1.stempdir);
            Module1.stempdir_ = Module1.stempdir + Path.DirectorySeparatorChar;
            Application.Run(My.MyProject.Forms.Form1);
        }
    }
}
