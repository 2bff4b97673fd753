using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.Compatibility.VB6;

namespace OSr
{
    internal partial class Form1
    {
        private System.ComponentModel.IContainer components;

        public Form1()
        {
            InitializeComponent();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }

        public MenuStrip MainMenu1;
        public ToolStripMenuItem mnufile;
        public ToolStripMenuItem m_papka;
        public ToolStripMenuItem opr;
        public ToolStripMenuItem m_usad_ngr_zn;
        public ToolStripMenuItem m_usad_z;
        public ToolStripMenuItem m_usad_loc;
        public ToolStripMenuItem m_usad_lw;
        public ToolStripMenuItem m_usad_bw;
        public ToolStripSeparator ToolStripSeparator1;
        public ToolStripSeparator ToolStripSeparator2;
        public ToolStripMenuItem m_ksi;
        public ToolStripMenuItem edwdfv;
        public ToolStripMenuItem ef;
        public ToolStripMenuItem rgono;
        public ToolStripMenuItem eiwoi;
        public ToolStripMenuItem owehoiqw;
        public ToolStripMenuItem kl;
        public ToolStripMenuItem m_kl_loc;
        public ToolStripMenuItem m_kl_dir;
        public ToolStripMenuItem help_1;
        public ToolStripMenuItem ToolStripMenuItem3;
        public ToolStripMenuItem m_astra_ros;
        public GroupBox Frame1;
        public Button Command7;
        public Button Command2;
        public TextBox _Text1_0;
        public TextBox _Text1_1;
        public TextBox _Text1_2;
        public TextBox _Text1_3;
        public TextBox _Text1_4;
        public TextBox _Text1_9;
        public TextBox _Text1_17;
        public TextBoxArray Text1;
        public GroupBox Frame2;
        public RadioButton _Option2_0;
        public RadioButton _Option2_1;
        public RadioButtonArray Option2;
        public ComboBox Combo5;
        public GroupBox Frame3;
        public ComboBox Combo1;
        public Button Command16;
        public CheckBox Check3;
        public Button Command18;
        public GroupBox Frame4;
        public Label Label34;
        public ComboBox Combo4;
        public Button Command17;
        public Button Command3;
        public GroupBox Frame5;
        public Button Command1;
        public Button Command8;
        public Button Button2;
        public Label Label1;
        public GroupBox Frame8;
        public TextBox Text15;
        public Button Command29;
        public Timer Timer2;
        public Timer Timer10;
        public Timer Timer15;
        public Timer Timer1;

        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            MainMenu1 = new MenuStrip();
            mnufile = new ToolStripMenuItem();
            m_papka = new ToolStripMenuItem();
            opr = new ToolStripMenuItem();
            m_usad_ngr_zn = new ToolStripMenuItem();
            m_usad_z = new ToolStripMenuItem();
            m_usad_loc = new ToolStripMenuItem();
            m_usad_lw = new ToolStripMenuItem();
            m_usad_bw = new ToolStripMenuItem();
            ToolStripSeparator1 = new ToolStripSeparator();
            ToolStripSeparator2 = new ToolStripSeparator();
            m_ksi = new ToolStripMenuItem();
            edwdfv = new ToolStripMenuItem();
            ef = new ToolStripMenuItem();
            rgono = new ToolStripMenuItem();
            eiwoi = new ToolStripMenuItem();
            owehoiqw = new ToolStripMenuItem();
            kl = new ToolStripMenuItem();
            m_kl_loc = new ToolStripMenuItem();
            m_kl_dir = new ToolStripMenuItem();
            help_1 = new ToolStripMenuItem();
            ToolStripMenuItem3 = new ToolStripMenuItem();
            m_astra_ros = new ToolStripMenuItem();
            Frame1 = new GroupBox();
            Command7 = new Button();
            Command2 = new Button();
            _Text1_0 = new TextBox();
            _Text1_1 = new TextBox();
            _Text1_2 = new TextBox();
            _Text1_3 = new TextBox();
            _Text1_4 = new TextBox();
            _Text1_9 = new TextBox();
            _Text1_17 = new TextBox();
            Text1 = new TextBoxArray(components);
            Frame2 = new GroupBox();
            _Option2_0 = new RadioButton();
            _Option2_1 = new RadioButton();
            Option2 = new RadioButtonArray(components);
            Combo5 = new ComboBox();
            Frame3 = new GroupBox();
            Combo1 = new ComboBox();
            Command16 = new Button();
            Check3 = new CheckBox();
            Command18 = new Button();
            Frame4 = new GroupBox();
            Label34 = new Label();
            Combo4 = new ComboBox();
            Command17 = new Button();
            Command3 = new Button();
            Frame5 = new GroupBox();
            Command1 = new Button();
            Command8 = new Button();
            Button2 = new Button();
            Label1 = new Label();
            Frame8 = new GroupBox();
            Text15 = new TextBox();
            Command29 = new Button();
            Timer2 = new Timer(components);
            Timer10 = new Timer(components);
            Timer15 = new Timer(components);
            Timer1 = new Timer(components);
            ((System.ComponentModel.ISupportInitialize)Text1).BeginInit();
            ((System.ComponentModel.ISupportInitialize)Option2).BeginInit();
            MainMenu1.SuspendLayout();
            Frame1.SuspendLayout();
            Frame2.SuspendLayout();
            Frame3.SuspendLayout();
            Frame4.SuspendLayout();
            Frame5.SuspendLayout();
            Frame8.SuspendLayout();
            SuspendLayout();
            //
            // MainMenu1
            //
            MainMenu1.Items.AddRange(new ToolStripItem[] { mnufile, opr, edwdfv, kl, help_1 });
            MainMenu1.Location = new Point(0, 0);
            MainMenu1.Name = "MainMenu1";
            MainMenu1.Size = new Size(720, 24);
            mnufile.Name = "mnufile";
            mnufile.Text = "Файл";
            mnufile.DropDownItems.AddRange(new ToolStripItem[] { owehoiqw, ef, eiwoi, rgono, ToolStripSeparator2, m_papka });
            m_papka.Name = "m_papka";
            m_papka.Text = "Рабочая папка";
            m_papka.Image = My.Resources.Resources.folder;
            m_papka.Click += m_papka_Click;
            opr.Name = "opr";
            opr.Text = "Параметры";
            opr.DropDownItems.AddRange(new ToolStripItem[] { m_usad_ngr_zn, m_usad_z, m_usad_loc, m_usad_lw, m_usad_bw, ToolStripSeparator1, m_ksi });
            m_usad_ngr_zn.Name = "m_usad_ngr_zn";
            m_usad_ngr_zn.Text = "0 мм - Заданная нижняя граница набухания ( глубина от верха заданных грунтовых слоев )";
            m_usad_ngr_zn.Click += m_usad_ngr_zn_Click;
            m_usad_z.Name = "m_usad_z";
            m_usad_z.Text = "0 мм - Заданная нижняя граница усадки ( глубина от верха заданных грунтовых слоев, 0 - не учитывать )";
            m_usad_z.Click += m_usad_z_Click;
            m_usad_loc.Name = "m_usad_loc";
            m_usad_loc.Text = "Локальное замачивание";
            m_usad_loc.Click += m_usad_loc_Click;
            m_usad_lw.Name = "m_usad_lw";
            m_usad_lw.Text = "0 мм - Длина участка локального замачивания ( Lw )";
            m_usad_lw.Click += m_usad_lw_Click;
            m_usad_bw.Name = "m_usad_bw";
            m_usad_bw.Text = "0 мм - Ширина участка локального замачивания ( Bw )";
            m_usad_bw.Click += m_usad_bw_Click;
            ToolStripSeparator1.Name = "ToolStripSeparator1";
            ToolStripSeparator2.Name = "ToolStripSeparator2";
            m_ksi.Name = "m_ksi";
            m_ksi.Text = "Показывать в отчете ξ = 2z/b";
            m_ksi.Click += m_ksi_Click;
            edwdfv.Name = "edwdfv";
            edwdfv.Text = "Соседние фундаменты";
            edwdfv.Click += edwdfv_Click;
            ef.Name = "ef";
            ef.Text = "Отчет";
            ef.Click += Command8_Click;
            rgono.Name = "rgono";
            rgono.Text = "Поле осадок";
            rgono.Click += Button2_Click;
            eiwoi.Name = "eiwoi";
            eiwoi.Text = "Грунтовые слои";
            eiwoi.Click += Command16_Click;
            owehoiqw.Name = "owehoiqw";
            owehoiqw.Text = "Расчет";
            owehoiqw.Click += Command1_Click;
            kl.Name = "kl";
            kl.Text = "Ключ";
            kl.DropDownItems.AddRange(new ToolStripItem[] { m_kl_loc, m_kl_dir });
            m_kl_loc.Name = "m_kl_loc";
            m_kl_loc.Text = "Ввести ответный локальный ключ";
            m_kl_loc.Image = My.Resources.Resources.password_key_9431;
            m_kl_loc.Click += m_kl_loc_Click;
            m_kl_dir.Name = "m_kl_dir";
            m_kl_dir.Text = "Папка ключа";
            m_kl_dir.Image = My.Resources.Resources.folder;
            m_kl_dir.Click += m_kl_dir_Click;
            help_1.Name = "help_1";
            help_1.Text = "Помощь";
            help_1.DropDownItems.AddRange(new ToolStripItem[] { ToolStripMenuItem3, m_astra_ros });
            ToolStripMenuItem3.Name = "ToolStripMenuItem3";
            ToolStripMenuItem3.Text = "Лицензионное соглашение";
            ToolStripMenuItem3.Click += ToolStripMenuItem3_Click;
            m_astra_ros.Name = "m_astra_ros";
            m_astra_ros.Text = "ОС Astra Linus - Импорт расчета из ZENMETRO - Ростверк";
            m_astra_ros.Click += m_astra_ros_Click;
            //
            // Frame1: the foundation
            //
            Frame1.Text = "Фундамент";
            Frame1.Name = "Frame1";
            Frame1.Location = new Point(8, 30);
            Frame1.Size = new Size(350, 200);
            Command7.Name = "Command7";
            Command7.Text = "Фундамент";
            Command7.Location = new Point(10, 20);
            Command7.Size = new Size(160, 24);
            Command7.Click += Command7_Click;
            Command2.Name = "Command2";
            Command2.Text = "Прямоугольный";
            Command2.Location = new Point(180, 20);
            Command2.Size = new Size(160, 24);
            Command2.Click += Command2_Click;
            Field(Frame1, _Text1_0, 0, "Ширина (диаметр) B, м", 55);
            Field(Frame1, _Text1_2, 2, "Длина L, м", 81);
            Field(Frame1, _Text1_1, 1, "Глубина заложения d, м", 107);
            Field(Frame1, _Text1_3, 3, "Вертикальная нагрузка N, т", 133);
            Field(Frame1, _Text1_4, 4, "Длина свай (ростверк), м", 159);
            _Text1_1.TextChanged += _Text1_1_TextChanged;
            Frame1.Controls.AddRange(new Control[] { Command7, Command2 });
            //
            // Frame2: the method
            //
            Frame2.Text = "Метод расчета";
            Frame2.Name = "Frame2";
            Frame2.Location = new Point(8, 236);
            Frame2.Size = new Size(350, 100);
            Frame2.Enter += Frame2_Enter;
            _Option2_0.Name = "_Option2_0";
            _Option2_0.Text = "ЛиДеПо - послойное суммирование";
            _Option2_0.Location = new Point(10, 18);
            _Option2_0.Size = new Size(330, 22);
            _Option2_0.Checked = true;
            _Option2_1.Name = "_Option2_1";
            _Option2_1.Text = "ЛиДеС - линейно-деформируемый слой";
            _Option2_1.Location = new Point(10, 42);
            _Option2_1.Size = new Size(330, 22);
            Option2.SetIndex(_Option2_0, 0);
            Option2.SetIndex(_Option2_1, 1);
            Combo5.Name = "Combo5";
            Combo5.DropDownStyle = ComboBoxStyle.DropDownList;
            Combo5.Items.AddRange(new object[] { "Hc: σzp = 0.5σzg", "Hc: σzp = 0.2σzg" });
            Combo5.SelectedIndex = 0;
            Combo5.Location = new Point(10, 68);
            Combo5.Size = new Size(330, 22);
            Frame2.Controls.AddRange(new Control[] { _Option2_0, _Option2_1, Combo5 });
            //
            // Frame3: the soil layers
            //
            Frame3.Text = "Грунтовые слои";
            Frame3.Name = "Frame3";
            Frame3.Location = new Point(366, 30);
            Frame3.Size = new Size(346, 84);
            Combo1.Name = "Combo1";
            Combo1.DropDownStyle = ComboBoxStyle.DropDownList;
            Combo1.Location = new Point(10, 20);
            Combo1.Size = new Size(230, 22);
            Command16.Name = "Command16";
            Command16.Text = "Слои...";
            Command16.Location = new Point(250, 19);
            Command16.Size = new Size(86, 24);
            Command16.Click += Command16_Click;
            Check3.Name = "Check3";
            Check3.Text = "Учет слоев торфа";
            Check3.Location = new Point(10, 50);
            Check3.Size = new Size(230, 22);
            Command18.Name = "Command18";
            Command18.Text = "?";
            Command18.Location = new Point(250, 49);
            Command18.Size = new Size(30, 24);
            Command18.Click += Command18_Click;
            Frame3.Controls.AddRange(new Control[] { Combo1, Command16, Check3, Command18 });
            //
            // Frame4: the piles
            //
            Frame4.Text = "Сваи";
            Frame4.Name = "Frame4";
            Frame4.Location = new Point(366, 120);
            Frame4.Size = new Size(346, 216);
            Field(Frame4, _Text1_9, 9, "Сторона (диаметр) сваи, м", 22);
            Field(Frame4, _Text1_17, 17, "Количество свай в кусте, шт", 48);
            Label34.Name = "Label34";
            Label34.Text = "Влияющие сваи: ( 0 шт.)";
            Label34.Location = new Point(10, 80);
            Label34.Size = new Size(230, 20);
            Combo4.Name = "Combo4";
            Combo4.DropDownStyle = ComboBoxStyle.DropDownList;
            Combo4.Location = new Point(10, 102);
            Combo4.Size = new Size(230, 22);
            Command17.Name = "Command17";
            Command17.Text = "Добавить";
            Command17.Location = new Point(250, 101);
            Command17.Size = new Size(86, 24);
            Command17.Click += Command17_Click;
            Command3.Name = "Command3";
            Command3.Text = "Удалить";
            Command3.Location = new Point(250, 130);
            Command3.Size = new Size(86, 24);
            Command3.Click += Command3_Click;
            Frame4.Controls.AddRange(new Control[] { Label34, Combo4, Command17, Command3 });
            //
            // Frame5: the calculation
            //
            Frame5.Text = "Расчет";
            Frame5.Name = "Frame5";
            Frame5.Location = new Point(8, 342);
            Frame5.Size = new Size(704, 60);
            Command1.Name = "Command1";
            Command1.Text = "Расчет";
            Command1.Location = new Point(10, 22);
            Command1.Size = new Size(110, 26);
            Command1.Click += Command1_Click;
            Command8.Name = "Command8";
            Command8.Text = "Отчет";
            Command8.Location = new Point(130, 22);
            Command8.Size = new Size(110, 26);
            Command8.Click += Command8_Click;
            Button2.Name = "Button2";
            Button2.Text = "Поле осадок";
            Button2.Location = new Point(250, 22);
            Button2.Size = new Size(110, 26);
            Button2.Click += Button2_Click;
            Label1.Name = "Label1";
            Label1.Location = new Point(370, 26);
            Label1.Size = new Size(324, 22);
            Frame5.Controls.AddRange(new Control[] { Command1, Command8, Button2, Label1 });
            //
            // Frame8: the reply key
            //
            Frame8.Text = "Ответный локальный ключ";
            Frame8.Name = "Frame8";
            Frame8.Location = new Point(8, 408);
            Frame8.Size = new Size(704, 54);
            Frame8.Visible = false;
            Text15.Name = "Text15";
            Text15.Location = new Point(10, 22);
            Text15.Size = new Size(560, 22);
            Command29.Name = "Command29";
            Command29.Text = "OK";
            Command29.Location = new Point(584, 20);
            Command29.Size = new Size(110, 26);
            Command29.Click += Command29_Click;
            Frame8.Controls.AddRange(new Control[] { Text15, Command29 });
            //
            // Timers
            //
            Timer2.Interval = 1000;
            Timer2.Tick += Timer2_Tick;
            Timer10.Interval = 1000;
            Timer10.Tick += Timer10_Tick;
            Timer15.Interval = 100;
            Timer15.Tick += Timer15_Tick;
            Timer1.Interval = 200;
            Timer1.Tick += Timer1_Tick;
            //
            // Form1
            //
            AutoScaleMode = AutoScaleMode.None;
            ClientSize = new Size(720, 470);
            Controls.AddRange(new Control[] { Frame1, Frame2, Frame3, Frame4, Frame5, Frame8, MainMenu1 });
            MainMenuStrip = MainMenu1;
            FormBorderStyle = FormBorderStyle.FixedSingle;
            MaximizeBox = false;
            KeyPreview = true;
            Name = "Form1";
            Text = "Расчет осадки";
            Invalidated += Form1_Invalidated;
            KeyUp += Form1_KeyUp;
            ((System.ComponentModel.ISupportInitialize)Text1).EndInit();
            ((System.ComponentModel.ISupportInitialize)Option2).EndInit();
            MainMenu1.ResumeLayout(false);
            MainMenu1.PerformLayout();
            Frame1.ResumeLayout(false);
            Frame1.PerformLayout();
            Frame2.ResumeLayout(false);
            Frame3.ResumeLayout(false);
            Frame4.ResumeLayout(false);
            Frame4.PerformLayout();
            Frame5.ResumeLayout(false);
            Frame8.ResumeLayout(false);
            Frame8.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }

        /// <summary>One row of a frame: the caption and the box Text1(index) beside it.</summary>
        private void Field(GroupBox frame, TextBox box, short index, string caption, int y)
        {
            Label label = new Label();
            label.Text = caption;
            label.Location = new Point(10, y + 3);
            label.Size = new Size(225, 20);
            box.Name = "_Text1_" + index;
            box.Location = new Point(240, y);
            box.Size = new Size(100, 22);
            box.Validated += Text1_Validated;
            Text1.SetIndex(box, index);
            frame.Controls.Add(label);
            frame.Controls.Add(box);
        }
    }
}
