using System.Drawing;
using System.Windows.Forms;

namespace OSr
{
    /// <summary>
    /// The licence agreement (Help menu): accepting sets b_sogla and gives Form1 back, declining
    /// clears it and ends the program.
    /// </summary>
    internal class sogl : Form
    {
        public RichTextBox RichTextBox1;
        public Button Command1;
        public Button Command2;

        public sogl()
        {
            RichTextBox1 = new RichTextBox();
            RichTextBox1.Name = "RichTextBox1";
            RichTextBox1.ReadOnly = true;
            RichTextBox1.Location = new Point(8, 8);
            RichTextBox1.Size = new Size(464, 280);
            Command1 = new Button();
            Command1.Name = "Command1";
            Command1.Text = "Принимаю";
            Command1.Location = new Point(232, 296);
            Command1.Size = new Size(116, 26);
            Command1.Click += Command1_Click;
            Command2 = new Button();
            Command2.Name = "Command2";
            Command2.Text = "Не принимаю";
            Command2.Location = new Point(356, 296);
            Command2.Size = new Size(116, 26);
            Command2.Click += Command2_Click;
            Controls.AddRange(new Control[] { RichTextBox1, Command1, Command2 });
            ClientSize = new Size(480, 330);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            Name = "sogl";
            Text = "Лицензионное соглашение";
            FormClosed += sogl_FormClosed;
        }

        private void Command1_Click(object sender, System.EventArgs e)
        {
            Module1.b_sogla = true;
            Close();
        }

        private void Command2_Click(object sender, System.EventArgs e)
        {
            Module1.b_sogla = false;
            Close();
            My.MyProject.Forms.Form1.Close();
        }

        private void sogl_FormClosed(object sender, FormClosedEventArgs e)
        {
            My.MyProject.Forms.Form1.Enabled = true;
        }
    }
}
