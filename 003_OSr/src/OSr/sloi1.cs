using System.Drawing;
using System.Windows.Forms;
using AxMSFlexGridLib;

namespace OSr
{
    /// <summary>
    /// The peat layers: column 1 of ms1 holds depths (m, from the top of the layers); a layer
    /// holding one of them is peat (Command16's column "Торф", the conditional foundation of
    /// Command1_Click) while Check3 is on.
    /// </summary>
    internal class sloi1 : Form
    {
        public AxMSFlexGrid ms1;

        public sloi1()
        {
            ms1 = new AxMSFlexGrid();
            ms1.Name = "ms1";
            ms1.Dock = DockStyle.Fill;
            ms1.Cols = 2;
            ms1.Rows = 1;
            ms1.set_TextMatrix(0, 0, "№");
            ms1.set_TextMatrix(0, 1, "Глубина, м");
            ms1.set_ColWidth(1, 1500);
            Controls.Add(ms1);
            ClientSize = new Size(240, 200);
            Name = "sloi1";
            Text = "Слои торфа";
        }
    }
}
