/*
 * Button handlers for the main form. Command16 copies per-layer arrays into the grid of the sloi
 * form, one row per layer. Command17 and Command3 add and remove entries in the Combo4 list, and
 * Label34 shows how many entries it holds. edwdfv checks the entered dimensions, then writes them
 * into the grid of the sosed form. Command29 rebuilds sys6, hides most of the form and derives
 * dsys values from the result. Command16 (unless kkr is 1), Command29 and edwdfv_Click disable or
 * hide parts of this form while they run, and none of them restores it.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic.Compatibility.VB6;
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using System.Security.Cryptography;

namespace OSr
{
    internal partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Needs ksl layers and at least ksl items in Combo1, because layer i takes its name from
        /// Combo1.Items[i - 1]. With ksl zero it shows a warning and leaves the grid untouched.
        /// </summary>
        private void Command16_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            if (ksl == 0)
            {
                Interaction.MsgBox("Для начала слои нужно задать !", MsgBoxStyle.Exclamation, "Грунтовые слои");
                return;
            }
            // Row 0 of ms1 holds the headers, so ksl layers need ksl + 1 rows and layer i goes to
            // row i.
            My.MyProject.Forms.sloi.ms1.Rows = checked(ksl + 1);
            short i;
            short j = 0;
            short p;
            short spos;

            // gbel and gbel2 hold the top and bottom of the current layer as running sums of the
            // thicknesses in qh. For example, with qh[1] = 2 and qh[2] = 3, layer 1 spans 0 to 2
            // and layer 2 spans 2 to 5.
            double gbel = 0;
            double gbel2 = 0;
            {
                var withBlock = My.MyProject.Forms.sloi;
                var loopTo = ksl;
				for (i = 1; i <= loopTo; i++)
				{
                    // j flips 1, 0, 1, ... from a start of 0, so odd rows get white cells and even
                    // rows get the OLE colour 0xC0FFFF. CellBackColor only affects the cell at the
                    // current Row and Col, so it is set again after every column change.
                    j = checked((short)Math.Abs(j - 1));
                    withBlock.ms1.Row = i;
                    withBlock.ms1.Col = 0;
                    withBlock.ms1.Text = Conversion.Str(i);
                    withBlock.ms1.Col = 1;
                    withBlock.ms1.Text = Combo1.Items[checked(i - 1)].ToString();
                    if (j == 1)
                        withBlock.ms1.CellBackColor = Color.White;
                    if (j == 0)
                        withBlock.ms1.CellBackColor = ColorTranslator.FromOle(0xC0FFFF);
                    withBlock.ms1.Col = 2;
                    {
                        gbel2 = (gbel2 + qh[i]);
                        gbel = gbel2 - qh[i];
                    }

                    // Strings.Format uses the current culture's decimal separator. The InStr and
                    // Left/Right splice that follow replace the first comma with a dot, turning
                    // 2.5 formatted as "2,5" into "2.5". InStr is 1-based and returns 0 when there
                    // is no comma, so spos > 0 means a comma was found.
                    withBlock.ms1.Text = Strings.Format(qh[i], "0.0##");
                    {
                        short argStart11 = 1;
                        var argstring11 = withBlock.ms1.Text;
                        short pos22 = (short)Strings.InStr(argStart11, argstring11, ",", Microsoft.VisualBasic.CompareMethod.Text);
                        spos = pos22;
                    }

                    if (spos > 0)
                        withBlock.ms1.Text = Strings.Left(withBlock.ms1.Text, spos - 1) + "." + Strings.Right(withBlock.ms1.Text, Strings.Len(withBlock.ms1.Text) - spos);

                    if (j == 1)
                        withBlock.ms1.CellBackColor = Color.White;
                    if (j == 0)
                        withBlock.ms1.CellBackColor = ColorTranslator.FromOle(0xC0FFFF);
                    withBlock.ms1.Col = 3;

                    // The "0" format gives no decimals, so this comma check only acts if the
                    // formatted number itself contains a comma.
                    withBlock.ms1.Text = Strings.Format(qe[i], "0");
                    {
                        short argStart12 = 1;
                        var argstring12 = withBlock.ms1.Text;
                        short pos23 = (short)Strings.InStr(argStart12, argstring12, ",", Microsoft.VisualBasic.CompareMethod.Text);
                        spos = pos23;
                    }

                    if (spos > 0)
                        withBlock.ms1.Text = Strings.Left(withBlock.ms1.Text, spos - 1) + "." + Strings.Right(withBlock.ms1.Text, Strings.Len(withBlock.ms1.Text) - spos);

                    if (j == 1)
                        withBlock.ms1.CellBackColor = Color.White;
                    if (j == 0)
                        withBlock.ms1.CellBackColor = ColorTranslator.FromOle(0xC0FFFF);
                    withBlock.ms1.Col = 4;
                    withBlock.ms1.Text = Strings.Format(qy[i], "0.0##");
                    {
                        short argStart13 = 1;
                        var argstring13 = withBlock.ms1.Text;
                        short pos24 = (short)Strings.InStr(argStart13, argstring13, ",", Microsoft.VisualBasic.CompareMethod.Text);
                        spos = pos24;
                    }

                    if (spos > 0)
                        withBlock.ms1.Text = Strings.Left(withBlock.ms1.Text, spos - 1) + "." + Strings.Right(withBlock.ms1.Text, Strings.Len(withBlock.ms1.Text) - spos);

                    if (j == 1)
                        withBlock.ms1.CellBackColor = Color.White;
                    if (j == 0)
                        withBlock.ms1.CellBackColor = ColorTranslator.FromOle(0xC0FFFF);
                    withBlock.ms1.Col = 5;
                    withBlock.ms1.Text = Strings.Format(qf[i], "0.0##");
                    {
                        short argStart14 = 1;
                        var argstring14 = withBlock.ms1.Text;
                        short pos25 = (short)Strings.InStr(argStart14, argstring14, ",", Microsoft.VisualBasic.CompareMethod.Text);
                        spos = pos25;
                    }

                    if (spos > 0)
                        withBlock.ms1.Text = Strings.Left(withBlock.ms1.Text, spos - 1) + "." + Strings.Right(withBlock.ms1.Text, Strings.Len(withBlock.ms1.Text) - spos);

                    if (j == 1)
                        withBlock.ms1.CellBackColor = Color.White;
                    if (j == 0)
                        withBlock.ms1.CellBackColor = ColorTranslator.FromOle(0xC0FFFF);
                    withBlock.ms1.Col = 6;
                    withBlock.ms1.Text = Strings.Format(qv[i], "0.0##");
                    {
                        short argStart15 = 1;
                        var argstring15 = withBlock.ms1.Text;
                        short pos26 = (short)Strings.InStr(argStart15, argstring15, ",", Microsoft.VisualBasic.CompareMethod.Text);
                        spos = pos26;
                    }

                    if (spos > 0)
                        withBlock.ms1.Text = Strings.Left(withBlock.ms1.Text, spos - 1) + "." + Strings.Right(withBlock.ms1.Text, Strings.Len(withBlock.ms1.Text) - spos);

                    if (j == 1)
                        withBlock.ms1.CellBackColor = Color.White;
                    if (j == 0)
                        withBlock.ms1.CellBackColor = ColorTranslator.FromOle(0xC0FFFF);
                    withBlock.ms1.Col = 7;
                    // Column 7 shows "Да" only when Check3 is checked and some value in column 1
                    // of the sloi1 grid (rows 1 to Rows - 1) lies within [gbel, gbel2], both ends
                    // included. A value on a boundary marks both layers: with layers 2–5 and 5–7,
                    // a value of 5 gives "Да" to both.
                    if (Check3.Checked == false)
                    {
                        withBlock.ms1.Text = "Нет";
                    }
                    else
                    {
                        {
                            var withBlock1 = My.MyProject.Forms.sloi1;
                            withBlock1.ms1.Col = 1;
                            // found stays false when no row matches, so "Нет" is written in that
                            // case too. The loop moves the current Row and Col of the sloi1 grid
                            // and leaves them there.
                            bool found = false;
                            {
                                var loopTo1 = checked((short)(withBlock1.ms1.Rows - 1));
                                for (p = 1; p <= loopTo1; p++)
								{
                                    withBlock1.ms1.Row = p;
                                    if (Conversion.Val(withBlock1.ms1.Text) >= gbel & Conversion.Val(withBlock1.ms1.Text) <= gbel2)
                                    {
                                        withBlock.ms1.Text = "Да";
                                        found = true;
                                        break;
                                    }
                                }
                            }
                            if (!found)
                                withBlock.ms1.Text = "Нет";
                        }
                    }
                    if (j == 1)
                        withBlock.ms1.CellBackColor = Color.White;
                    if (j == 0)
                        withBlock.ms1.CellBackColor = ColorTranslator.FromOle(0xC0FFFF);
                    withBlock.ms1.Col = 8;
                    // When kkr is 1 and qev[i] is zero, the column falls back to five times qe[i];
                    // for example, qe[i] = 12 shows "60". In every other case it shows qev[i] with
                    // no decimals.
                    if (kkr != 1)
                        withBlock.ms1.Text = Strings.Format(qev[i], "0");
                    if (kkr == 1 & qev[i] == 0)
                        withBlock.ms1.Text = Strings.Format(qe[i] * 5, "0");
                    if (kkr == 1 & qev[i] != 0)
                        withBlock.ms1.Text = Strings.Format(qev[i], "0");
                    {
                        short argStart16 = 1;
                        var argstring16 = withBlock.ms1.Text;
                        short pos27 = (short)Strings.InStr(argStart16, argstring16, ",", Microsoft.VisualBasic.CompareMethod.Text);
                        spos = pos27;
                    }

                    if (spos > 0)
                        withBlock.ms1.Text = Strings.Left(withBlock.ms1.Text, spos - 1) + "." + Strings.Right(withBlock.ms1.Text, Strings.Len(withBlock.ms1.Text) - spos);

                    if (j == 1)
                        withBlock.ms1.CellBackColor = Color.White;
                    if (j == 0)
                        withBlock.ms1.CellBackColor = ColorTranslator.FromOle(0xC0FFFF);
                    withBlock.ms1.Col = 9;
                    withBlock.ms1.Text = Strings.Format(qf_1[i], "0.0##");
                    {
                        short argStart17 = 1;
                        var argstring17 = withBlock.ms1.Text;
                        short pos28 = (short)Strings.InStr(argStart17, argstring17, ",", Microsoft.VisualBasic.CompareMethod.Text);
                        spos = pos28;
                    }

                    if (spos > 0)
                        withBlock.ms1.Text = Strings.Left(withBlock.ms1.Text, spos - 1) + "." + Strings.Right(withBlock.ms1.Text, Strings.Len(withBlock.ms1.Text) - spos);

                    if (j == 1)
                        withBlock.ms1.CellBackColor = Color.White;
                    if (j == 0)
                        withBlock.ms1.CellBackColor = ColorTranslator.FromOle(0xC0FFFF);
                    withBlock.ms1.Col = 10;
                    withBlock.ms1.Text = Strings.Format(qc_1[i], "0.0##");
                    {
                        short argStart18 = 1;
                        var argstring18 = withBlock.ms1.Text;
                        short pos29 = (short)Strings.InStr(argStart18, argstring18, ",", Microsoft.VisualBasic.CompareMethod.Text);
                        spos = pos29;
                    }

                    if (spos > 0)
                        withBlock.ms1.Text = Strings.Left(withBlock.ms1.Text, spos - 1) + "." + Strings.Right(withBlock.ms1.Text, Strings.Len(withBlock.ms1.Text) - spos);

                    if (j == 1)
                        withBlock.ms1.CellBackColor = Color.White;
                    if (j == 0)
                        withBlock.ms1.CellBackColor = ColorTranslator.FromOle(0xC0FFFF);
                    withBlock.ms1.Col = 11;
                    withBlock.ms1.Text = Strings.Format(qn_1[i], "0.0##");
                    {
                        short argStart19 = 1;
                        var argstring19 = withBlock.ms1.Text;
                        short pos30 = (short)Strings.InStr(argStart19, argstring19, ",", Microsoft.VisualBasic.CompareMethod.Text);
                        spos = pos30;
                    }

                    if (spos > 0)
                        withBlock.ms1.Text = Strings.Left(withBlock.ms1.Text, spos - 1) + "." + Strings.Right(withBlock.ms1.Text, Strings.Len(withBlock.ms1.Text) - spos);

                    if (j == 1)
                        withBlock.ms1.CellBackColor = Color.White;
                    if (j == 0)
                        withBlock.ms1.CellBackColor = ColorTranslator.FromOle(0xC0FFFF);
                    withBlock.ms1.Col = 12;
                    // Columns 12 and 14 are copied as strings with no formatting or comma
                    // replacement.
                    withBlock.ms1.Text = s_qesw[i];
                    if (j == 1)
                        withBlock.ms1.CellBackColor = Color.White;
                    if (j == 0)
                        withBlock.ms1.CellBackColor = ColorTranslator.FromOle(0xC0FFFF);
                    withBlock.ms1.Col = 13;
                    withBlock.ms1.Text = Strings.Format(qesh[i], "0.0###");
                    {
                        short argStart20 = 1;
                        var argstring20 = withBlock.ms1.Text;
                        short pos31 = (short)Strings.InStr(argStart20, argstring20, ",", Microsoft.VisualBasic.CompareMethod.Text);
                        spos = pos31;
                    }

                    if (spos > 0)
                        withBlock.ms1.Text = Strings.Left(withBlock.ms1.Text, spos - 1) + "." + Strings.Right(withBlock.ms1.Text, Strings.Len(withBlock.ms1.Text) - spos);

                    if (j == 1)
                        withBlock.ms1.CellBackColor = Color.White;
                    if (j == 0)
                        withBlock.ms1.CellBackColor = ColorTranslator.FromOle(0xC0FFFF);
                    withBlock.ms1.Col = 14;
                    withBlock.ms1.Text = s_qpsw[i];
                    if (j == 1)
                        withBlock.ms1.CellBackColor = Color.White;
                    if (j == 0)
                        withBlock.ms1.CellBackColor = ColorTranslator.FromOle(0xC0FFFF);
                }
            }
            // With kkr equal to 1 the grid is filled but the form is neither disabled nor shown.
            if (kkr == 1)
                return;

            // The main form is disabled before sloi is shown. Text1 on sloi gets the number of
            // layer rows, and the current Combo5 index is stored in Module1.i_cmb5.
            this.Enabled = false;
            {
                var withBlock2 = My.MyProject.Forms.sloi;
                withBlock2.Text1.Text = Conversion.Str(withBlock2.ms1.Rows - 1);

                Module1.i_cmb5 = checked((short)Combo5.SelectedIndex);

                withBlock2.Show();
            }
        }

        /// <summary>
        /// Asks for a distance and a load through two input boxes and appends one entry to Combo4.
        /// Cancelling or leaving either box empty returns before anything is added.
        /// </summary>
        private void Command17_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            short spos;
            // Text1[17] is parsed with Val. A new entry is refused once the list holds Text1[17] -
            // 1 entries; with 5 in Text1[17], entries are accepted until there are 4.
            if (Combo4.Items.Count >= Conversion.Val(Text1[17].Text) - 1.0)
            {
                Interaction.MsgBox("Заданное количество влияющих свай должно быть меньше заданного количеству свай в кусте!", MsgBoxStyle.Critical, "Ошибка");
                return;
            }
            string argPrompt = "Задайте расстояние между осями рассчитываемой сваи и влияющей сваи, м:";
            string argTitle = "Привязка a";
            string argDefault = "";
            int argXPos = -1;
            int argYPos = -1;
            // InputBox returns "" when it is cancelled, so the empty check below covers both
            // cancel and blank input.
            ss = Interaction.InputBox(argPrompt, argTitle, argDefault, argXPos, argYPos);
            if (Operators.CompareString(ss, "", false) == 0)
                return;
            {
                short argStart24 = 1;
                var argstring24 = ss;
                short pos32 = (short)Strings.InStr(argStart24, argstring24, ",", Microsoft.VisualBasic.CompareMethod.Text);
                spos = pos32;
            }

            // The comma is turned into a dot before parsing, because Conversion.Val only reads a
            // period as a decimal point. Without this, "1,5" would be read as 1.
            if (spos > 0)
                ss = Strings.Left(ss, spos - 1) + "." + Strings.Right(ss, Strings.Len(ss) - spos);
            // A distance smaller than Val(Text1[9]) is rejected. Text that is not numeric parses
            // to 0, so it is rejected whenever Text1[9] is positive.
            if (Conversion.Val(ss) < Conversion.Val(Text1[9].Text))
            {
                Interaction.MsgBox("Заданное расстояние меньше размера стороны (диаметра) сваи!", MsgBoxStyle.Critical, "Ошибка");
                return;
            }
            // Formatting again brings back the culture's separator, so the comma is replaced a
            // second time before the text is stored in ss2.
            ss = Strings.Format(Conversion.Val(ss), "0.0##");
            {
                short argStart25 = 1;
                var argstring25 = ss;
                short pos33 = (short)Strings.InStr(argStart25, argstring25, ",", Microsoft.VisualBasic.CompareMethod.Text);
                spos = pos33;
            }

            if (spos > 0)
                ss = Strings.Left(ss, spos - 1) + "." + Strings.Right(ss, Strings.Len(ss) - spos);
            string ss2 = ss;
            string argPrompt1 = "Задайте вертикальную нагрузку на влияющую сваю, т:";
            string argTitle1 = "Нагрузка N";
            string argDefault1 = "";
            int argXPos1 = -1;
            int argYPos1 = -1;
            ss = Interaction.InputBox(argPrompt1, argTitle1, argDefault1, argXPos1, argYPos1);
            if (Operators.CompareString(ss, "", false) == 0)
                return;
            {
                short argStart26 = 1;
                var argstring26 = ss;
                short pos34 = (short)Strings.InStr(argStart26, argstring26, ",", Microsoft.VisualBasic.CompareMethod.Text);
                spos = pos34;
            }

            if (spos > 0)
                ss = Strings.Left(ss, spos - 1) + "." + Strings.Right(ss, Strings.Len(ss) - spos);
            // The load is stored as an absolute value, so "-20" becomes "20.0". Text that is not
            // numeric becomes "0.0" and is still accepted.
            ss = Strings.Format(Math.Abs(Conversion.Val(ss)), "0.0##");
            {
                short argStart27 = 1;
                var argstring27 = ss;
                short pos35 = (short)Strings.InStr(argStart27, argstring27, ",", Microsoft.VisualBasic.CompareMethod.Text);
                spos = pos35;
            }

            if (spos > 0)
                ss = Strings.Left(ss, spos - 1) + "." + Strings.Right(ss, Strings.Len(ss) - spos);
            // Each entry has the form "distance(a)_load(N)", for example "1.5(a)_20.0(N)".
            Combo4.Items.Add(ss2 + "(a)_" + ss + "(N)");
            Label34.Text = "Влияющие сваи: (" + Conversion.Str(Combo4.Items.Count) + " шт.)";
        }

        /// <summary>
        /// Only shows an information message; no state is changed.
        /// </summary>
        private void Command18_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            Interaction.MsgBox("При планировании территории подсыпкой и наличии грунтовых слоев торфа толщиной более 30см в пределах сваи укажите такой слой. Используется для корректировки размера условного фундамента.", MsgBoxStyle.Information, "Учет грунтовых слоев торфа");
        }

        /// <summary>
        /// Rebuilds sys6 and stores the same value in sys5. It then hides or disables most of the
        /// form, starts Timer10 and derives dsys3 and dsys2 from the result.
        /// </summary>
        private void Command29_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            s11sys = sys6;
            double digit;
            double shifted;
            short i;
            short j;
            // The new key keeps the first two and last two characters and reverses everything
            // between them. For example, "ABCDEFG" becomes "AB" + "EDC" + "FG" = "ABEDCFG".
            // Strings of four characters or fewer come out unchanged.
            string key = Strings.Left(s11sys, 2);
            for (i = checked((short)(Strings.Len(s11sys) - 2)); i >= 3; i--)
                key = key + Strings.Mid(s11sys, i, 1);
            sys6 = key + Strings.Right(s11sys, 2);
            sys5 = key + Strings.Right(s11sys, 2);
            Frame1.Enabled = false;
            Frame2.Enabled = false;
            Frame3.Enabled = false;
            Frame4.Enabled = false;
            Frame5.Enabled = false;
            mnufile.Visible = false;
            ef.Visible = false;
            opr.Visible = false;
            edwdfv.Visible = false;
            help_1.Visible = false;
            rgono.Visible = false;
            eiwoi.Visible = false;
            owehoiqw.Visible = false;
            dott = 30;
            Timer10.Enabled = true;
            Frame8.Visible = false;
            // Because sys9 has just been set to sys8, the comparison below is equal and t takes
            // the rebuilt sys6. An empty t ends the handler with the form still hidden and
            // disabled and Timer10 running.
            sys9 = sys8;
            string t;
            if (Operators.CompareString(sys9, sys8, false) == 0)
                t = sys6;
            else
                t = Text15.Text;
            if (Operators.CompareString(t, "", false) == 0)
                return;
            // dsys2 is set from the last character before Timer2_Tick is called directly, and from
            // the last two characters before yyy() is called. Each call therefore runs with a
            // different dsys2.
            dsys3 = Conversion.Val(Strings.Left(t, 1));
            dsys2 = Conversion.Val(Strings.Right(t, 1));
            Timer2_Tick(Timer2, new System.EventArgs());
            dsys2 = Conversion.Val(Strings.Right(t, 2));
            yyy();
            j = 0;
            string decoded = "";
            var loopTo = checked((short)Strings.Len(t));
            // Subtracts the digit's 0-based position, counted modulo 10, from each digit and wraps
            // negative results by adding 10. For example, "3729" gives 3-0, 7-1, 2-2, 9-3, which
            // is "3606". Characters that are not digits parse to 0.
            for (i = 1; i <= loopTo; i++)
            {
                if (j > 9)
                    j = 0;
                digit = Conversion.Val(Strings.Mid(t, i, 1));
                shifted = digit - j;
                if (shifted < 0)
                    shifted = shifted + 10;
                decoded = decoded + Strings.Format(shifted, "0");
                j = checked((short)(j + 1));
            }
            t = decoded;
            // dsys2 ends as the number formed by the decoded characters after the first three, so
            // "3606" yields 6.
            dsys2 = Conversion.Val(Strings.Right(t, checked(Strings.Len(t) - 3)));
        }

        /// <summary>
        /// Removes the selected entry only when one is selected, then updates the count shown in
        /// Label34.
        /// </summary>
        private void Command3_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            
            if (Combo4.SelectedIndex >= 0 & Combo4.Items.Count > 0)
            {
                Combo4.Items.RemoveAt(Combo4.SelectedIndex);
                Label34.Text = "Влияющие сваи: (" + Conversion.Str(Combo4.Items.Count) + " шт.)";
            }
        }
        private void Command8_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            My.MyProject.Forms.Form3.Show();
        }
        /// <summary>
        /// Refuses when Command2 shows "Круглый", when Option2[0] is unchecked, or when either
        /// Text1[2] or Text1[0] parses to zero. It also refuses when Command7 shows "Ростверк" and
        /// qll or qdd is zero. Otherwise it fills row 1 of the sosed grid and shows that form.
        /// </summary>
        public void edwdfv_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            if (Operators.CompareString(Command2.Text, "Круглый", false) == 0)
            {
                Interaction.MsgBox("Для круглых фундаментов учет влияния соседних фундаментов не реализован.", MsgBoxStyle.Information, "Влияющие фундаменты");
                return;
            }
            if (Option2[0].Checked == false)
            {
                Interaction.MsgBox("Учет влияния соседних фундаментов возможен только по теории линейно-деформируемого полупространтсва (послойное суммирование) ЛиДеПо.", MsgBoxStyle.Exclamation, "Влияющие фундаменты");
                return;
            }
            // The non-short-circuit | is harmless here, because both sides are plain value checks.
            if (Conversion.Val(Text1[2].Text) == 0.0 | Conversion.Val(Text1[0].Text) == 0.0)
            {
                Interaction.MsgBox("Не заданы размеры фундамента.", MsgBoxStyle.Exclamation, "Влияющие фундаменты");
                return;
            }
            if (Operators.CompareString(Command7.Text, "Ростверк", false) == 0 & (qll == 0.0 | qdd == 0.0))
            {
                Interaction.MsgBox("Не определены размеры подошвы условного фундамента - выполните расчет осадки ростверка.", MsgBoxStyle.Exclamation, "Влияющие фундаменты");
                return;
            }
            // Text5 on sosed is set to "2" and this form is disabled before the grid is written.
            My.MyProject.Forms.sosed.Text5.Text = "2";
            this.Enabled = false;
            My.MyProject.Forms.sosed.MS1.Row = 1;
            // For "Ростверк" the values come from qll and qdd; otherwise they come from Text1[2]
            // and Text1[0]. Each value is multiplied by 1000 and rounded to an integer, so 1.2 is
            // written as "1200".
            if (Operators.CompareString(Command7.Text, "Ростверк", false) == 0)
            {
                // When Text2 on sosed is "0", the first value goes to column 0 and the second to
                // column 1. Any other text in Text2 swaps the two columns.
                if (Operators.CompareString(My.MyProject.Forms.sosed.Text2.Text, "0", false) == 0)
                {
                    My.MyProject.Forms.sosed.MS1.Col = 0;
                    My.MyProject.Forms.sosed.MS1.Text = Strings.Format(qll * 1000d, "0");
                    My.MyProject.Forms.sosed.MS1.Col = 1;
                    My.MyProject.Forms.sosed.MS1.Text = Strings.Format(qdd * 1000d, "0");
                }
                else
                {
                    My.MyProject.Forms.sosed.MS1.Col = 1;
                    My.MyProject.Forms.sosed.MS1.Text = Strings.Format(qll * 1000d, "0");
                    My.MyProject.Forms.sosed.MS1.Col = 0;
                    My.MyProject.Forms.sosed.MS1.Text = Strings.Format(qdd * 1000d, "0");
                }
            }
            else if (Operators.CompareString(My.MyProject.Forms.sosed.Text2.Text, "0", false) == 0)
            {
                My.MyProject.Forms.sosed.MS1.Col = 0;
                My.MyProject.Forms.sosed.MS1.Text = Strings.Format(Conversion.Val(Text1[2].Text) * 1000d, "0");
                My.MyProject.Forms.sosed.MS1.Col = 1;
                My.MyProject.Forms.sosed.MS1.Text = Strings.Format(Conversion.Val(Text1[0].Text) * 1000d, "0");
            }
            else
            {
                My.MyProject.Forms.sosed.MS1.Col = 1;
                My.MyProject.Forms.sosed.MS1.Text = Strings.Format(Conversion.Val(Text1[2].Text) * 1000d, "0");
                My.MyProject.Forms.sosed.MS1.Col = 0;
                My.MyProject.Forms.sosed.MS1.Text = Strings.Format(Conversion.Val(Text1[0].Text) * 1000d, "0");
            }
            My.MyProject.Forms.sosed.Show();
        }
    }
}
