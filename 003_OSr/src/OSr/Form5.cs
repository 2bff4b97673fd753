using System.Drawing;
using System.Windows.Forms;

namespace OSr
{
    /// <summary>
    /// Takes the data that 004 hands over: its title and the text "123" are what 004 looks for
    /// to send them by window message; m_astra_ros puts the clipboard's copy into TextBox1.
    /// </summary>
    internal class Form5 : Form
    {
        public TextBox TextBox1;

        public Form5()
        {
            TextBox1 = new TextBox();
            TextBox1.Name = "TextBox1";
            TextBox1.Multiline = true;
            TextBox1.ScrollBars = ScrollBars.Both;
            TextBox1.Dock = DockStyle.Fill;
            TextBox1.Text = "123";
            Controls.Add(TextBox1);
            ClientSize = new Size(480, 240);
            Name = "Form5";
            Text = "Zenmetro_os_xxx";
        }
    }
}
