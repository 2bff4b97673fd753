// Replaces Windows' explorer.exe, which OSr starts as "explorer.exe FOLDER" (Interaction.Shell in
// m_kl_dir_Click and m_papka_Click) to show the work folder, and to which 004 hands the folder, file
// or address that Mono's shell can't open (OpenDocument): hands it to the desktop's opener (xdg-open)
// where there is one, else shows a folder's contents in a window, and a file's or an address's name
// (or that the file is missing) in a message.
using System;
using System.Diagnostics;
using System.IO;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace explorer
{
    internal static class Explorer
    {
        [STAThread]
        private static void Main(string[] args)
        {
            string dir = args.Length > 0 ? string.Join(" ", args) : Environment.CurrentDirectory;
            try
            {
                using (var p = Process.Start(new ProcessStartInfo("xdg-open", "\"" + dir + "\"") { UseShellExecute = false }))
                {
                    p.WaitForExit();
                    if (p.ExitCode == 0) return;
                }
            }
            catch (Exception)
            {
            }
            if (!Directory.Exists(dir))
            {
                bool address = Regex.IsMatch(dir, "^[A-Za-z][A-Za-z0-9+.-]+:");
                MessageBox.Show(File.Exists(dir) || address ? dir : dir + "\n\nThe file is not found.", "explorer");
                return;
            }
            var list = new ListBox { Dock = DockStyle.Fill };
            var form = new Form { Text = dir, Width = 480, Height = 360 };
            form.Controls.Add(list);
            Action<string> open = d =>
            {
                dir = d;
                form.Text = d;
                list.Items.Clear();
                list.Items.Add("..");
                foreach (string s in Directory.GetDirectories(d)) list.Items.Add(Path.GetFileName(s) + Path.DirectorySeparatorChar);
                foreach (string s in Directory.GetFiles(d)) list.Items.Add(Path.GetFileName(s));
            };
            list.DoubleClick += (s, e) =>
            {
                string item = list.SelectedItem as string;
                if (item == null) return;
                string next = Path.GetFullPath(Path.Combine(dir, item));
                if (Directory.Exists(next)) open(next);
            };
            open(dir);
            Application.Run(form);
        }
    }
}
