using System;
using System.Text;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace OSr
{
    internal partial class Form1
    {
        private string ss;
        // The reply-key entry (m_kl_loc, Command29, Timer10).
        private string sys5 = "", sys6 = "", sys66 = "", sys7 = "", sys8 = "", sys9 = "", s11sys = "";
        private double dvv, dott, dsys2, dsys3;
        /// <summary>
        /// The soil layers 1..ksl (element 0 unused), from the top of the layers down, as sloi shows
        /// them: thickness qh (m), deformation modulus qe (t/m2), unit weight qy (t/m3), friction
        /// angle qf (degrees), qv, Ee qev (t/m2; 0 means 5E), qf_1, qc_1, qn_1, swelling strain
        /// s_qesw, shrinkage strain qesh, swelling pressure s_qpsw. Combo1 holds their names.
        /// </summary>
        internal short ksl;
        internal double[] qh = new double[101];
        internal double[] qe = new double[101];
        internal double[] qy = new double[101];
        internal double[] qf = new double[101];
        internal double[] qv = new double[101];
        internal double[] qev = new double[101];
        internal double[] qf_1 = new double[101];
        internal double[] qc_1 = new double[101];
        internal double[] qn_1 = new double[101];
        internal double[] qesh = new double[101];
        internal string[] s_qesw = new string[101];
        internal string[] s_qpsw = new string[101];
        /// <summary>1: the unloading by the pit is counted, with Ee (qev) for the second sum.</summary>
        internal short kkr;
        /// <summary>Sizes of the conditional foundation of a grillage (m), set by Command1_Click.</summary>
        internal double qll, qdd;

        /// <summary>
        /// The settlement by layer summation, SP 22.13330 (5.16): s = 0.8 Σ (σzp - σzγ) h / E
        /// + 0.8 Σ σzγ h / Ee, in sublayers of at most 0.4b, down to the depth where the additional
        /// stress falls to 0.5 (or 0.2, Combo5) of the natural one; with ЛиДеС (Option2(1)) down to
        /// the thickness H = 9 + 0.15b of the linearly deformable layer. σzγ = α σzg0 counts only
        /// when kkr = 1; otherwise σzp comes from p0 = N/A (the foundation with the soil on it
        /// weighs about as much as the soil taken out). For a grillage the conditional foundation of
        /// SP 24.13330 (7.4.6) is used: the pile length widens it by Lсв·tg(φmt/4) on each side, with
        /// peat (Check3) only the length below the deepest peat layer. The neighbouring foundations of
        /// sosed add their stresses. Swelling and shrinkage are summed over the depths set in the
        /// Parameters menu. The result goes to Label1 and the report (Form3).
        /// </summary>
        private void Command1_Click(object eventSender, EventArgs eventArgs)
        {
            if (ksl == 0)
            {
                Interaction.MsgBox("Для начала слои нужно задать !", MsgBoxStyle.Exclamation, "Грунтовые слои");
                return;
            }
            bool round = Operators.CompareString(Command2.Text, "Круглый", false) == 0;
            bool rostverk = Operators.CompareString(Command7.Text, "Ростверк", false) == 0;
            double b = Conversion.Val(Text1[0].Text);
            double l = round ? b : Conversion.Val(Text1[2].Text);
            double d = Conversion.Val(Text1[1].Text);
            double n = Conversion.Val(Text1[3].Text);
            if (b == 0.0 | l == 0.0)
            {
                Interaction.MsgBox("Не заданы размеры фундамента.", MsgBoxStyle.Exclamation, "Расчет");
                return;
            }
            // Layer i lies between bottom[i-1] and bottom[i]; the last one goes on below its bottom.
            double[] bottom = new double[ksl + 1];
            for (int i = 1; i <= ksl; i++)
                bottom[i] = bottom[i - 1] + qh[i];
            Func<double, int> layer = z =>
            {
                for (int i = 1; i < ksl; i++)
                    if (z < bottom[i]) return i;
                return ksl;
            };
            Func<double, double> szg = z =>
            {
                double g = 0;
                for (int i = 1; i <= ksl; i++)
                    g += qy[i] * Math.Max(0, Math.Min(z, i == ksl ? z : bottom[i]) - bottom[i - 1]);
                return g;
            };
            // A layer is peat when a depth in sloi1's list lies in it, as Command16 shows it.
            Func<int, bool> torf = i =>
            {
                if (!Check3.Checked) return false;
                var g = My.MyProject.Forms.sloi1.ms1;
                for (int p = 1; p < g.Rows; p++)
                {
                    double z = Conversion.Val(g.get_TextMatrix(p, 1));
                    if (z >= bottom[i - 1] & z <= bottom[i]) return true;
                }
                return false;
            };

            var rep = new StringBuilder();
            rep.AppendLine("Расчет осадки (" + Module1.svershion + ")");
            rep.AppendLine((round ? "Круглый фундамент: D = " : "Фундамент: B = ") + Strings.Format(b, "0.0##") + " м" + (round ? "" : ", L = " + Strings.Format(l, "0.0##") + " м") + ", d = " + Strings.Format(d, "0.0##") + " м, N = " + Strings.Format(n, "0.0##") + " т");
            double zb = d;
            if (rostverk)
            {
                double lp = Conversion.Val(Text1[4].Text);
                double top = d;
                for (int i = 1; i <= ksl; i++)
                    if (bottom[i - 1] < d + lp && torf(i)) top = Math.Max(top, Math.Min(bottom[i], d + lp));
                double sf = 0, fmt = 0;
                for (int i = 1; i <= ksl; i++)
                {
                    double h = Math.Min(d + lp, i == ksl ? d + lp : bottom[i]) - Math.Max(top, bottom[i - 1]);
                    if (h > 0) sf += qf[i] * h;
                }
                if (d + lp > top) fmt = sf / (d + lp - top);
                double w = (d + lp - top) * Math.Tan(fmt / 4 * Math.PI / 180);
                qdd = b + 2 * w;
                qll = l + 2 * w;
                b = qdd;
                l = qll;
                zb = d + lp;
                rep.AppendLine("Условный фундамент: B = " + Strings.Format(qdd, "0.0##") + " м, L = " + Strings.Format(qll, "0.0##") + " м, подошва на глубине " + Strings.Format(zb, "0.0##") + " м, φmt = " + Strings.Format(fmt, "0.0#") + " град");
            }
            double area = round ? Math.PI * b * b / 4 : b * l;
            double p0 = n / area;
            double szg0 = szg(zb);
            bool unload = kkr == 1;
            double p = unload ? p0 + szg0 : p0;
            rep.AppendLine("Дополнительное давление p0 = " + Strings.Format(p0, "0.0##") + " т/м2, σzg0 = " + Strings.Format(szg0, "0.0##") + " т/м2");

            // The own foundation lies with L along X when sosed.Text2 is "0"; sosed's rows 2.. hold
            // the neighbours: size along X, along Y, centre X, Y (mm) and pressure P (t/m2).
            var sosed = My.MyProject.Forms.sosed;
            bool alongX = Operators.CompareString(sosed.Text2.Text, "0", false) == 0;
            double lx = alongX ? l : b, ly = alongX ? b : l;
            bool withSosed = Option2[0].Checked & !round;

            double ratio = Combo5.SelectedIndex == 1 ? 0.2 : 0.5;
            double hmax = Option2[1].Checked ? 9 + 0.15 * b : 0;
            rep.AppendLine("z, м    слой    h, м    α    σzp, т/м2    σzg, т/м2" + (m_ksi.Checked ? "    ξ" : ""));
            double s = 0, z0 = zb;
            for (int k = 0; k < 2000; k++)
            {
                int i = layer(z0);
                double h = 0.4 * b;
                if (z0 < bottom[i] && bottom[i] - z0 < h) h = bottom[i] - z0;
                if (hmax > 0) h = Math.Min(h, zb + hmax - z0);
                if (h < 1e-6)
                {
                    if (hmax > 0 && z0 - zb >= hmax - 1e-6) break;
                    z0 = bottom[i];
                    continue;
                }
                double zm = z0 + h / 2 - zb;
                double alpha = round ? 1 - Math.Pow(1 + Math.Pow(b / 2 / zm, 2), -1.5) : Rect(-lx / 2, lx / 2, -ly / 2, ly / 2, zm);
                double szp = alpha * p;
                if (withSosed)
                    for (int r = 2; r < sosed.MS1.Rows; r++)
                    {
                        double sx = Conversion.Val(sosed.MS1.get_TextMatrix(r, 0)) / 1000, sy = Conversion.Val(sosed.MS1.get_TextMatrix(r, 1)) / 1000;
                        double cx = Conversion.Val(sosed.MS1.get_TextMatrix(r, 2)) / 1000, cy = Conversion.Val(sosed.MS1.get_TextMatrix(r, 3)) / 1000;
                        szp += Conversion.Val(sosed.MS1.get_TextMatrix(r, 4)) * Rect(cx - sx / 2, cx + sx / 2, cy - sy / 2, cy + sy / 2, zm);
                    }
                double szy = unload ? alpha * szg0 : 0;
                double g = szg(z0 + h / 2);
                if (hmax == 0 && szp - szy <= ratio * g) break;
                if (qe[i] <= 0)
                {
                    Interaction.MsgBox("Не задан модуль деформации грунта " + Combo1.Items[i - 1].ToString(), MsgBoxStyle.Exclamation, "Расчет");
                    return;
                }
                double ee = qev[i] == 0 ? 5 * qe[i] : qev[i];
                s = s + 0.8 * ((szp - szy) * h / qe[i] + szy * h / ee);
                rep.AppendLine(Strings.Format(zm, "0.00") + "    " + Conversion.Str(i) + "    " + Strings.Format(h, "0.00") + "    " + Strings.Format(alpha, "0.000") + "    " + Strings.Format(szp, "0.00") + "    " + Strings.Format(g, "0.00") + (m_ksi.Checked ? "    " + Strings.Format(2 * zm / b, "0.00") : ""));
                z0 = z0 + h;
            }
            rep.AppendLine("Сжимаемая толща Hc = " + Strings.Format(z0 - zb, "0.0#") + " м");
            rep.AppendLine("Осадка s = " + Strings.Format(s * 1000, "0.0") + " мм");

            double zsw = Conversion.Val(m_usad_ngr_zn.Text) / 1000, zsh = Conversion.Val(m_usad_z.Text) / 1000;
            double hsw = 0, hsh = 0;
            for (int i = 1; i <= ksl; i++)
            {
                double top = Math.Max(d, bottom[i - 1]);
                double bot = i == ksl ? double.MaxValue : bottom[i];
                hsw = hsw + 0.8 * Conversion.Val(s_qesw[i] + "") * Math.Max(0, Math.Min(zsw, bot) - top);
                hsh = hsh + 1.2 * qesh[i] * Math.Max(0, Math.Min(zsh, bot) - top);
            }
            if (zsw > 0) rep.AppendLine("Подъем от набухания hsw = " + Strings.Format(hsw * 1000, "0.0") + " мм" + (m_usad_loc.Checked ? " (локальное замачивание: Lw = " + Strings.Format(Conversion.Val(m_usad_lw.Text), "0") + " мм, Bw = " + Strings.Format(Conversion.Val(m_usad_bw.Text), "0") + " мм)" : ""));
            if (zsh > 0) rep.AppendLine("Осадка от усадки hsh = " + Strings.Format(hsh * 1000, "0.0") + " мм");

            Label1.Text = "Осадка s = " + Strings.Format(s * 1000, "0.0") + " мм";
            My.MyProject.Forms.Form3.RichTextBox1.Text = rep.ToString();
        }

        /// <summary>
        /// The stress under the point (0, 0) at depth z from a unit pressure on the rectangle
        /// x1..x2, y1..y2 (m), by the corner formula of the elastic half-space.
        /// </summary>
        private static double Rect(double x1, double x2, double y1, double y2, double z)
        {
            return Corner(x2, y2, z) - Corner(x1, y2, z) - Corner(x2, y1, z) + Corner(x1, y1, z);
        }

        private static double Corner(double a, double c, double z)
        {
            double sign = Math.Sign(a) * Math.Sign(c);
            a = Math.Abs(a);
            c = Math.Abs(c);
            if (sign == 0) return 0;
            if (z <= 0) return sign / 4;
            double r = Math.Sqrt(a * a + c * c + z * z);
            return sign * (Math.Atan(a * c / (z * r)) + a * c * z / r * (1 / (a * a + z * z) + 1 / (c * c + z * z))) / (2 * Math.PI);
        }

        private void Command7_Click(object eventSender, EventArgs eventArgs)
        {
            Command7.Text = Operators.CompareString(Command7.Text, "Ростверк", false) == 0 ? "Фундамент" : "Ростверк";
        }

        private void Command2_Click(object eventSender, EventArgs eventArgs)
        {
            Command2.Text = Operators.CompareString(Command2.Text, "Круглый", false) == 0 ? "Прямоугольный" : "Круглый";
        }

        /// <summary>
        /// Command29 calls it with the first digit of the reply key in dsys3 and its last in dsys2:
        /// keeps them in skey1. Nothing here registers the program.
        /// </summary>
        private void Timer2_Tick(object eventSender, EventArgs eventArgs)
        {
            Timer2.Enabled = false;
            Module1.skey1 = Strings.Format(dsys3, "0") + Strings.Format(dsys2, "0");
        }

        /// <summary>Command29 calls it with the last two digits of the reply key in dsys2: keeps them in skey.</summary>
        private void yyy()
        {
            Module1.skey = Strings.Format(dsys2, "00");
        }

        /// <summary>
        /// Runs after Command29: counts dott down one step per tick in the Key menu's caption, then
        /// gives the frames and menus back.
        /// </summary>
        private void Timer10_Tick(object eventSender, EventArgs eventArgs)
        {
            if (dott != 0)
            {
                kl.Text = "Ключ...(ожидайте" + new string('-', (int)dott) + ">" + Conversion.Str(dott) + ")";
                dott = dott - 1;
                return;
            }
            Timer10.Enabled = false;
            kl.Text = "Ключ";
            Frame1.Enabled = true;
            Frame2.Enabled = true;
            Frame3.Enabled = true;
            Frame4.Enabled = true;
            Frame5.Enabled = true;
            mnufile.Visible = true;
            ef.Visible = true;
            opr.Visible = true;
            edwdfv.Visible = true;
            help_1.Visible = true;
            rgono.Visible = true;
            eiwoi.Visible = true;
            owehoiqw.Visible = true;
        }
    }
}
