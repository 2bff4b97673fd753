/*
 * Windows Forms event handlers for the main form, plus structures shaped like Windows storage
 * query data. Four menu items prompt for millimetre values for soil swelling, shrinkage and local
 * soaking, and write each accepted value into the menu item's own caption. Other handlers toggle
 * check marks, open the temp folder in Explorer, show other forms while disabling this one, start
 * key entry, and import text from the clipboard. The handlers share the form-level string ss as
 * scratch space.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace OSr
{
    internal partial class Form1 : Form
    {
        private void m_usad_ngr_zn_Click(object sender, EventArgs e)
        {
            // Reuses the shared field ss, so any earlier value held there is overwritten here.
            ss = Interaction.InputBox("Задайте расстояние от подошвы фундамента (ростверка) до нижней границы учета набухания грунта в мм:", "Набухание");
            // Rejects an empty reply, which is also what InputBox returns on Cancel, and anything
            // Val reads as negative. Text with no leading digits gives Val 0 and is accepted.
            if (!(Conversion.Val(ss) < 0.0 | Operators.CompareString(ss, "", false) == 0))
            {
                // Only the first comma becomes a dot. For example, "12,5" gives index 3, so
                // Left(…,2) is "12" and Right(…,1) is "5", which makes "12.5".
                short index = (short)Strings.InStr(1, ss, ",");
                if (index > 0)
                {
                    ss = Strings.Left(ss, index - 1) + "." + Strings.Right(ss, Strings.Len(ss) - index);
                }
                // The number is kept only in the caption text, prefixed to the description. Any
                // code that reads it back has to parse it from there.
                m_usad_ngr_zn.Text = ss + " мм - Заданная нижняя граница набухания ( глубина от верха заданных грунтовых слоев )";
            }
        }

        private void m_usad_loc_Click(object sender, EventArgs e)
        {
            // Flips the check mark by hand, since this handler owns the toggle.
            m_usad_loc.Checked = !m_usad_loc.Checked;
        }

        private void m_usad_lw_Click(object sender, EventArgs e)
        {
            // Uses the same accept, convert and caption pattern as the swelling-depth handler
            // above.
            ss = Interaction.InputBox("Задайте длину Lw участка локального замачивания в мм:", "Набухание");
            if (!(Conversion.Val(ss) < 0.0 | Operators.CompareString(ss, "", false) == 0))
            {
                short index = (short)Strings.InStr(1, ss, ",");
                if (index > 0)
                {
                    ss = Strings.Left(ss, index - 1) + "." + Strings.Right(ss, Strings.Len(ss) - index);
                }
                m_usad_lw.Text = ss + " мм - Длина участка локального замачивания ( Lw )";
            }
        }

        private void m_usad_bw_Click(object sender, EventArgs e)
        {
            ss = Interaction.InputBox("Задайте ширину Bw участка локального замачивания в мм:", "Набухание");
            if (!(Conversion.Val(ss) < 0.0 | Operators.CompareString(ss, "", false) == 0))
            {
                short index = (short)Strings.InStr(1, ss, ",");
                if (index > 0)
                {
                    ss = Strings.Left(ss, index - 1) + "." + Strings.Right(ss, Strings.Len(ss) - index);
                }
                m_usad_bw.Text = ss + " мм - Ширина участка локального замачивания ( Bw )";
            }
        }

        private void m_usad_z_Click(object sender, EventArgs e)
        {
            // The caption states that 0 means shrinkage is not taken into account, and the check
            // above lets 0 through.
            ss = Interaction.InputBox("Задайте расстояние от подошвы фундамента (ростверка) до нижней границы учета усадки грунта в мм:", "Усадка");
            if (!(Conversion.Val(ss) < 0.0 | Operators.CompareString(ss, "", false) == 0))
            {
                short index = (short)Strings.InStr(1, ss, ",");
                if (index > 0)
                {
                    ss = Strings.Left(ss, index - 1) + "." + Strings.Right(ss, Strings.Len(ss) - index);
                }
                m_usad_z.Text = ss + " мм - Заданная нижняя граница усадки ( глубина от верха заданных грунтовых слоев, 0 - не учитывать )";
            }
        }

        private void _Text1_1_TextChanged(object sender, EventArgs e)
        {
        }

        private void Text1_Validated(object sender, EventArgs e)
        {
        }

        private void m_ksi_Click(object sender, EventArgs e)
        {
            m_ksi.Checked = !m_ksi.Checked;
        }

        private void ToolStripMenuItem3_Click(object sender, EventArgs e)
        {
            // Disables this form before showing the other form. It stays disabled until something
            // else sets Enabled back to true.
            Enabled = false;
            My.MyProject.Forms.sogl.Show();
        }

        private void Form1_Invalidated(object sender, InvalidateEventArgs e)
        {
        }

        private void Form1_KeyUp(object sender, KeyEventArgs e)
        {
        }

        private void m_kl_loc_Click(object sender, EventArgs e)
        {
            // Any answer other than No opens the key-entry frame.
            if (Interaction.MsgBox("У вас есть ответный локальный ключ для регистрации ?", MsgBoxStyle.Question | MsgBoxStyle.YesNo, "Ключ") != MsgBoxResult.No)
            {
                Frame8.Visible = true;
                // Clears dvv and the sys fields so the key entry starts from empty values, then
                // puts focus on Text15 for input.
                dvv = 0.0;
                sys5 = "";
                sys6 = "";
                sys66 = "";
                sys7 = "";
                sys8 = "";
                sys9 = "";
                Text15.Focus();
            }
        }

        private void m_kl_dir_Click(object sender, EventArgs e)
        {
            // The folder path is appended without quotes, so a path containing spaces reaches
            // Explorer split into separate arguments.
            Interaction.Shell("explorer.exe " + Module1.stempdir_, AppWinStyle.MaximizedFocus, false, -1);
        }

        private void m_papka_Click(object sender, EventArgs e)
        {
            Interaction.Shell("explorer.exe " + Module1.stempdir_, AppWinStyle.MaximizedFocus, false, -1);
        }

        private void Button2_Click(object sender, EventArgs e)
        {
            Enabled = false;
            My.MyProject.Forms.pole.Show();
        }

        private void Timer15_Tick(object sender, EventArgs e)
        {
            // Turns the timer off first so this tick runs only once. After that it runs Command1's
            // handler, then otvet, and then clears both Module1 flags.
            Timer15.Enabled = false;
            Command1_Click(Command1, new EventArgs());
            otvet();
            Module1.b_pole = false;
            Module1.b_pole_neravnomer = false;
        }

        private void Frame2_Enter(object sender, EventArgs e)
        {
        }

        private void m_astra_ros_Click(object sender, EventArgs e)
        {
            string text = My.MyProject.Computer.Clipboard.GetText();
            // Clipboard text must start with "2_". Those two characters are removed and the rest
            // goes into Form5's text box. For example, "2_abc" puts "abc" in the box.
            if (Operators.CompareString(Strings.Left(text, 2), "2_", false) == 0)
            {
                My.MyProject.Forms.Form5.TextBox1.Text = Strings.Right(text, Strings.Len(text) - 2);
            }
            else
            {
                Interaction.MsgBox("В буфере нет данных из модуля ZENMETRO-Ростверк", MsgBoxStyle.Exclamation, "ОС Astra Linus - Импорт расчета из ZENMETRO - Ростверк");
            }
        }

        /// <summary>
        /// The layout follows the Windows volume disk extents result. The Extents array stays null
        /// until Initialize runs.
        /// </summary>
        private struct VOLUME_DISK_EXTENTS
        {
            public int NumberOfDiskExtents;
            public int Padding_Renamed;
            /// <summary>
            /// A VB fixed array with upper bound 255 holds 256 elements, which matches the size
            /// Initialize allocates.
            /// </summary>
            [VBFixedArray(255)]
            public DISK_EXTENT[] Extents;

            public void Initialize()
            {
                Extents = new DISK_EXTENT[256];
            }
        }

        private struct STORAGE_PROPERTY_QUERY
        {
            public int PropertyId;
            public int QueryType;
            /// <summary>
            /// An upper bound of 3 means four bytes, as allocated in Initialize.
            /// </summary>
            [VBFixedArray(3)]
            public byte[] Dat;

            public void Initialize()
            {
                Dat = new byte[4];
            }
        }

        private struct DISK_EXTENT
        {
            public int DiskNumber;
            public int Padding_Renamed;
            public LARGE_INTEGER StartingOffset;
            public LARGE_INTEGER ExtentLength;
        }

        /// <summary>
        /// Holds a 64-bit value as two 32-bit halves. The full value is highpart × 2^32 plus
        /// lowpart read as unsigned.
        /// </summary>
        private struct LARGE_INTEGER
        {
            public int lowpart;
            public int highpart;
        }

        private struct STORAGE_DESCRIPTOR_HEADER
        {
            public int Version;
            public int Size_Renamed;
        }

        private struct STORAGE_DEVICE_DESCRIPTOR
        {
            public STORAGE_DESCRIPTOR_HEADER desc;
            public byte DeviceType;
            public byte DeviceTypeModifier;
            public byte RemovableMedia;
            public byte CommandQueueing;
            /// <summary>
            /// These fields are byte offsets from the start of the returned descriptor buffer to
            /// null-terminated strings, and 0 means the string is absent.
            /// </summary>
            public int VendorIdOffset;
            public int ProductIdOffset;
            public int ProductRevOffset;
            public int SerialNumberOffset;
            public int BusType;
            public int RawPropertiesLength;
        }
    }
}
