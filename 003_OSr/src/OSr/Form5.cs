using System.Drawing;
using System.Windows.Forms;

namespace OSr
{
    /// <summary>
    /// Takes the data that 004 hands over: its title and the text "123" are what 004 looks for
    /// to send them by window message (the module's title ends in "_r"); m_astra_ros puts the
    /// clipboard's copy into TextBox1, Form1's Timer1 the module's file.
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
            TextBox1.TextChanged += TextBox1_TextChanged;
            Controls.Add(TextBox1);
            ClientSize = new Size(480, 240);
            Name = "Form5";
            Text = "Zenmetro_os_xxx";
        }

        /// <summary>Form1 reads what arrives; 004 ends its module with "end".</summary>
        private void TextBox1_TextChanged(object sender, System.EventArgs e)
        {
            if (Module1.b_astra && TextBox1.Text == "end")
                Application.Exit();
            else
                My.MyProject.Forms.Form1.sv_004(TextBox1.Text);
        }
    }
}
