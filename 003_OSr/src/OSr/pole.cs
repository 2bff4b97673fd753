using System.Drawing;
using System.Windows.Forms;

namespace OSr
{
    /// <summary>The settlement field window that Button2 opens; closing it gives Form1 back.</summary>
    internal class pole : Form
    {
        public pole()
        {
            ClientSize = new Size(480, 360);
            Name = "pole";
            Text = "Поле осадок";
            FormClosed += pole_FormClosed;
        }

        private void pole_FormClosed(object sender, FormClosedEventArgs e)
        {
            My.MyProject.Forms.Form1.Enabled = true;
        }
    }
}
