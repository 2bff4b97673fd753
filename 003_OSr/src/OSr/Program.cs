using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace OSr
{
    internal static class Program
    {
        [DllImport("kernel32", EntryPoint = "CreateMutexA", CharSet = CharSet.Ansi, SetLastError = true)]
        private static extern int CreateMutex(int attributes, int initialOwner, string name);

        /// <summary>
        /// Starts the program: sets the work folder (stempdir_, which m_kl_dir and m_papka open;
        /// it ends with a separator because file names are joined straight to it) and opens Form1.
        /// Started by 004 as its settlement module ("rennolix|" and 004's work folder) it takes 004's
        /// requests from that folder (b_astra, Timer1). 004 finds the program by the list of installed
        /// programs in the common folder (zenmetro.dat, "osadka.exe" and its folder) and by the named
        /// mutexes: "ZENMETRO-OS_" while it runs, "ZENMETRO-OS_ok!" once loaded in demo mode (the key
        /// entry registers nothing; "ZENMETRO-OS_ok" would be a registered one).
        /// </summary>
        [STAThread]
        private static void Main(string[] args)
        {
            Application.EnableVisualStyles();
            CreateMutex(0, 1, "ZENMETRO-OS_");
            Module1.stempdir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "OSr");
            Directory.CreateDirectory(Module1.stempdir);
            Module1.stempdir_ = Module1.stempdir + Path.DirectorySeparatorChar;
            Module1.stempdir_common = Path.Combine(Path.GetTempPath(), "zenmetro") + Path.DirectorySeparatorChar;
            Directory.CreateDirectory(Module1.stempdir_common);
            string dat = Module1.stempdir_common + "zenmetro.dat";
            string entry = "\"osadka.exe\",\"" + AppDomain.CurrentDomain.BaseDirectory + "\"";
            if (!File.Exists(dat) || !File.ReadAllText(dat).Contains(entry))
                File.AppendAllText(dat, entry + "\r\n");
            Form1 f = My.MyProject.Forms.Form1;
            if (args.Length > 0 && args[0].StartsWith("rennolix|"))
            {
                Module1.b_astra = true;
                Module1.s_os = args[0].Substring(9);
                My.MyProject.Forms.Form5.Text = "Zenmetro_os_xxx_r";
                f.WindowState = FormWindowState.Minimized;
                f.Timer1.Enabled = true;
            }
            CreateMutex(0, 1, "ZENMETRO-OS_ok!");
            Application.Run(f);
        }
    }
}
