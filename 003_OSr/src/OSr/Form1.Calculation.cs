using System;
using System.Globalization;
using System.IO;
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
        /// <summary>σzg at the top of the layers (t/m2): the soil above them, as 004 sends it.</summary>
        internal double szg_top;
        /// <summary>The last run's settlement, heave and shrinkage (mm) and Hc (m); s_mm = -1: no result.</summary>
        internal double s_mm = -1, hsw_mm, hsh_mm, hc_m;
        /// <summary>004's work folder from its request: the answer os_tr_xxx goes there.</summary>
        internal string os_dir = "";

        /// <summary>
        /// The settlement by layer summation, SP 22.13330 (5.16): s = 0.8 Σ (σzp - σzγ) h / E
        /// + 0.8 Σ σzγ h / Ee, in sublayers of at most 0.4b, down to the depth where the additional
        /// stress falls to 0.5 (or 0.2, Combo5) of the natural one; with ЛиДеС (Option2(1)) down to
        /// the thickness H = 9 + 0.15b of the linearly deformable layer. σzγ = α σzg0 counts only
        /// when kkr = 1; otherwise σzp comes from p0 = N/A (the foundation with the soil on it
        /// weighs about as much as the soil taken out). For a grillage the conditional foundation of
        /// SP 24.13330 (7.4.6) is used: the pile length widens it by Lсв·tg(φmt/4) on each side, with
        /// peat (Check3) only the length below the deepest peat layer. The neighbouring foundations of
        /// sosed and the influencing piles of Combo4 add their stresses; σzg starts from szg_top. Swelling and shrinkage are summed over the depths set in the
        /// Parameters menu. The result goes to Label1 and the report (Form3).
        /// </summary>
        private void Command1_Click(object eventSender, EventArgs eventArgs)
        {
            s_mm = -1;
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
                double g = szg_top;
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
                // The influencing piles of Combo4 ("a(a)_N(N)") give their loads N (t) to the base at
                // the axis distance a (m): σz = 3N z³ / (2π (a² + z²)^2.5).
                foreach (object pile in Combo4.Items)
                {
                    string sp = pile.ToString();
                    double a = Conversion.Val(sp);
                    szp += 3 * Conversion.Val(sp.Substring(sp.IndexOf("_") + 1)) * Math.Pow(zm, 3) / (2 * Math.PI * Math.Pow(a * a + zm * zm, 2.5));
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
            s_mm = s * 1000;
            hc_m = z0 - zb;
            hsw_mm = zsw > 0 ? hsw * 1000 : 0;
            hsh_mm = zsh > 0 ? hsh * 1000 : 0;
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

        /// <summary>
        /// Reads 004's request (form1.27.vb, ossad: "SV_004…" split on "|") into the inputs and lets
        /// Timer15 compute. The layers start at the pile tips, the base of the conditional foundation
        /// p1 x p2 (mm, after "h_333"); per layer 12 fields (name, h, E, YII, type, e, φII, cII, IL, Sr,
        /// collapsible, Esw), their Ee after "h_333"; behind the MS2 rows and the method the sides with
        /// their moments, then σzg0 and p0 at the base (the first pass sends 10.0 and 0.1 there), the pile
        /// length, the pile count and side; "SV_SV" lists the other piles (distance, load); the work
        /// folder is the third field from the end.
        /// </summary>
        internal void sv_004(string t)
        {
            string[] f = Strings.Split(t, "|");
            int h = Array.IndexOf(f, "h_333");
            if (Strings.Left(t, 6) != "SV_004" || h < 0)
                return;
            Func<int, double> v = i => Conversion.Val(f[i]);
            Func<double, string> str = x => x.ToString(CultureInfo.InvariantCulture);
            ksl = (short)v(5);
            Combo1.Items.Clear();
            int k = 6;
            for (int i = 1; i <= ksl; i++, k += 12)
            {
                Combo1.Items.Add(f[k]);
                qh[i] = v(k + 1); qe[i] = v(k + 2); qy[i] = v(k + 3); qf[i] = v(k + 6); s_qesw[i] = f[k + 11]; s_qpsw[i] = "";
                qev[i] = v(h + 7 + i);
            }
            k = k + 2 + 5 * (int)v(k);
            double b = v(h + 3) / 1000, l = v(h + 4) / 1000;
            Command7.Text = "Фундамент";
            Command2.Text = "Прямоугольный";
            Text1[0].Text = str(b);
            Text1[2].Text = str(l);
            Text1[1].Text = "0";
            Text1[3].Text = str(v(k + 5) * b * l);
            szg_top = v(k + 4);
            Text1[17].Text = str(v(k + 18));
            Text1[9].Text = f[k + 20];
            Combo4.Items.Clear();
            int sv = Array.IndexOf(f, "SV_SV");
            for (int i = sv + 1; sv > 0 && i + 1 < h; i += 2)
                Combo4.Items.Add(f[i] + "(a)_" + f[i + 1] + "(N)");
            Label34.Text = "Влияющие сваи: (" + Conversion.Str(Combo4.Items.Count) + " шт.)";
            // The mean unit weight above the base: σzg0 = Yч·hч over the pile length.
            ymt = v(k + 9) > 0 ? v(h + 6) / v(k + 9) : 0;
            os_dir = f[f.Length - 3];
            // No layers under the base: the answer is 004's code -10, "the soil layer is too thin".
            if (ksl == 0)
            {
                s_mm = -10; hc_m = 0; hsh_mm = 0; hsw_mm = 0;
                otvet();
                return;
            }
            Timer15.Enabled = true;
        }

        private double ymt;

        /// <summary>
        /// The answer that 004 reads (form1.27.vb, os_tr_xxx, 13 fields split on "|"): s (mm, -1: no
        /// result, -10: no layers), the tilts along Y and X (not computed here: 0), Yh1, the larger and the smaller side,
        /// Hc, slope height, negative friction and depth code (0), shrinkage and heave (mm), and 0.
        /// Written whole under another name first, since 004 reads it as soon as it is there.
        /// </summary>
        private void otvet()
        {
            if (os_dir == "")
                return;
            double b = Conversion.Val(Text1[0].Text), l = Conversion.Val(Text1[2].Text);
            double[] a = { s_mm, 0, 0, ymt, Math.Max(b, l), Math.Min(b, l), hc_m, 0, 0, 0, hsh_mm, hsw_mm, 0 };
            string t = string.Join("|", Array.ConvertAll(a, x => Math.Round(x, 4).ToString(CultureInfo.InvariantCulture)));
            File.WriteAllText(os_dir + "os_tr_xxx.tmp", "\"" + t + "\"\r\n");
            File.Delete(os_dir + "os_tr_xxx");
            File.Move(os_dir + "os_tr_xxx.tmp", os_dir + "os_tr_xxx");
        }

        /// <summary>
        /// As 004's module (started with "rennolix|" and its work folder): takes a request that 004
        /// writes there (astra_os) or its "end" (astra_os_end) into Form5, as the window path puts it.
        /// </summary>
        private void Timer1_Tick(object eventSender, EventArgs eventArgs)
        {
            foreach (string n in new[] { "astra_os", "astra_os_end" })
            {
                string p = Module1.s_os + n;
                if (!File.Exists(p))
                    continue;
                // VB's Write quotes the text and ends it with a comma.
                string t = File.ReadAllText(p, Encoding.Default).TrimEnd(',', '\r', '\n');
                if (!t.EndsWith("\""))
                    continue;
                File.Delete(p);
                My.MyProject.Forms.Form5.TextBox1.Text = "123";
                My.MyProject.Forms.Form5.TextBox1.Text = t.Trim('"');
            }
        }
    }
}
