using System.Drawing;
using System.Windows.Forms;
using AxMSFlexGridLib;

namespace OSr
{
    /// <summary>
    /// The soil-layer table: Command16 fills ms1 (one row per layer) and Text1 (the layer count);
    /// closing it gives Form1 back.
    /// </summary>
    internal class sloi : Form
    {
        public AxMSFlexGrid ms1;
        public TextBox Text1;
        public Label Label1;

        public sloi()
        {
            string[] heads = { "№", "Грунт", "h, м", "E, т/м2", "γ, т/м3", "φ, град", "c, т/м2", "Торф", "Ee, т/м2", "φI, град", "cI, т/м2", "γI, т/м3", "εsw", "εsh", "psw, т/м2" };
            Label1 = new Label();
            Label1.Text = "Количество слоев:";
            Label1.Location = new Point(8, 11);
            Label1.Size = new Size(130, 20);
            Text1 = new TextBox();
            Text1.Name = "Text1";
            Text1.ReadOnly = true;
            Text1.Location = new Point(140, 8);
            Text1.Size = new Size(60, 22);
            ms1 = new AxMSFlexGrid();
            ms1.Name = "ms1";
            ms1.Location = new Point(8, 38);
            ms1.Size = new Size(944, 300);
            ms1.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            ms1.Cols = heads.Length;
            for (int c = 0; c < heads.Length; c++)
            {
                ms1.set_TextMatrix(0, c, heads[c]);
                ms1.set_ColWidth(c, c == 1 ? 2400 : 900);
            }
            Controls.AddRange(new Control[] { Label1, Text1, ms1 });
            ClientSize = new Size(960, 346);
            Name = "sloi";
            Text = "Грунтовые слои";
            FormClosed += sloi_FormClosed;
        }

        private void sloi_FormClosed(object sender, FormClosedEventArgs e)
        {
            My.MyProject.Forms.Form1.Enabled = true;
        }
    }
}
