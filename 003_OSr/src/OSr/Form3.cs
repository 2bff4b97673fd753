using System.Drawing;
using System.Windows.Forms;

namespace OSr
{
    /// <summary>The report: Command1_Click writes it, Command8 shows it.</summary>
    internal class Form3 : Form
    {
        public RichTextBox RichTextBox1;

        public Form3()
        {
            RichTextBox1 = new RichTextBox();
            RichTextBox1.Name = "RichTextBox1";
            RichTextBox1.Dock = DockStyle.Fill;
            RichTextBox1.ReadOnly = true;
            RichTextBox1.Font = new Font(FontFamily.GenericMonospace, 9);
            Controls.Add(RichTextBox1);
            ClientSize = new Size(640, 480);
            Name = "Form3";
            Text = "Отчет";
        }
    }
}
