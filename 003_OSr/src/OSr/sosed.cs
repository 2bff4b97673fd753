using System;
using System.Drawing;
using System.Windows.Forms;
using AxMSFlexGridLib;
using Microsoft.VisualBasic;

namespace OSr
{
    /// <summary>
    /// The neighbouring foundations: MS1 row 1 is this foundation (edwdfv fills its sizes), rows
    /// 2.. the neighbours: size along X, along Y, centre X, Y (mm, from this foundation's centre)
    /// and pressure P (t/m2); Text5 is the row to type in (a new number adds rows), Text2 "0" lays
    /// this foundation's length along X. Cells are typed in; p1 shows the plan. Closing hides it and gives Form1 back.
    /// </summary>
    internal class sosed : Form
    {
        public AxMSFlexGrid MS1;
        public TextBox Text5;
        public TextBox Text2;
        public PictureBox p1;
        public Label Label1;
        public Label Label2;

        public sosed()
        {
            string[] heads = { "X, мм", "Y, мм", "Xц, мм", "Yц, мм", "P, т/м2" };
            Label1 = new Label();
            Label1.Text = "Фундамент №:";
            Label1.Location = new Point(8, 11);
            Label1.Size = new Size(170, 20);
            Text5 = new TextBox();
            Text5.Name = "Text5";
            Text5.Location = new Point(180, 8);
            Text5.Size = new Size(50, 22);
            Text5.TextChanged += Text5_TextChanged;
            Label2 = new Label();
            Label2.Text = "Длина вдоль (0 - X, 1 - Y):";
            Label2.Location = new Point(240, 11);
            Label2.Size = new Size(170, 20);
            Text2 = new TextBox();
            Text2.Name = "Text2";
            Text2.Location = new Point(412, 8);
            Text2.Size = new Size(40, 22);
            Text2.Text = "0";
            MS1 = new AxMSFlexGrid();
            MS1.Name = "MS1";
            MS1.Location = new Point(8, 38);
            MS1.Size = new Size(444, 300);
            MS1.Cols = heads.Length;
            MS1.Rows = 3;
            MS1.FixedCols = 0;
            MS1.LeftCol = 0;
            for (int c = 0; c < heads.Length; c++)
            {
                MS1.set_TextMatrix(0, c, heads[c]);
                MS1.set_ColWidth(c, 1200);
            }
            MS1.KeyPressEvent += MS1_KeyPressEvent;
            p1 = new PictureBox();
            p1.Name = "p1";
            p1.BorderStyle = BorderStyle.FixedSingle;
            p1.Location = new Point(460, 38);
            p1.Size = new Size(300, 300);
            Controls.AddRange(new Control[] { Label1, Text5, Label2, Text2, MS1, p1 });
            ClientSize = new Size(768, 346);
            Name = "sosed";
            Text = "Соседние фундаменты";
            FormClosing += sosed_FormClosing;
            Shown += (s, e) => ris();
        }

        private void Text5_TextChanged(object sender, EventArgs e)
        {
            int r = (int)Conversion.Val(Text5.Text);
            if (r < 1) return;
            if (MS1.Rows <= r) MS1.Rows = r + 1;
            MS1.Row = r;
        }

        /// <summary>Digits, sign and point go into the current cell, Backspace takes the last one off.</summary>
        private void MS1_KeyPressEvent(object sender, DMSFlexGridEvents_KeyPressEvent e)
        {
            if (MS1.Row < 1) return;
            string t = MS1.Text;
            if (e.keyAscii == 8)
            {
                if (t.Length > 0) MS1.Text = t.Substring(0, t.Length - 1);
            }
            else if (e.keyAscii == 44)
                MS1.Text = t + ".";
            else if ("0123456789-.".IndexOf((char)e.keyAscii) >= 0)
                MS1.Text = t + (char)e.keyAscii;
            ris();
        }

        /// <summary>Draws the plan into Module1.img2: this foundation blue, the neighbours red, each with its row number.</summary>
        internal void ris()
        {
            Graphics g = Module1.Graf2;
            g.Clear(Color.White);
            Module1.Pen1.Color = Color.Blue;
            Module1.Pen2.Color = Color.Red;
            double max = 1;
            for (int r = 1; r < MS1.Rows; r++)
            {
                max = Math.Max(max, Math.Abs(Cell(r, 2)) + Cell(r, 0) / 2);
                max = Math.Max(max, Math.Abs(Cell(r, 3)) + Cell(r, 1) / 2);
            }
            float k = (float)((Math.Min(Module1.img2.Width, Module1.img2.Height) / 2 - 10) / max);
            float ox = Module1.img2.Width / 2f, oy = Module1.img2.Height / 2f;
            for (int r = 1; r < MS1.Rows; r++)
            {
                float sx = (float)Cell(r, 0) * k, sy = (float)Cell(r, 1) * k;
                float cx = ox + (float)Cell(r, 2) * k, cy = oy - (float)Cell(r, 3) * k;
                g.DrawRectangle(r == 1 ? Module1.Pen1 : Module1.Pen2, cx - sx / 2, cy - sy / 2, sx, sy);
                g.DrawString(Conversion.Str(r), Module1.drawFont1, Brushes.Black, cx, cy);
            }
            p1.Image = Module1.img2;
            p1.Refresh();
        }

        private double Cell(int r, int c)
        {
            return Conversion.Val(MS1.get_TextMatrix(r, c));
        }

        private void sosed_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (e.CloseReason != CloseReason.UserClosing) return;
            e.Cancel = true;
            Hide();
            My.MyProject.Forms.Form1.Enabled = true;
        }
    }
}
