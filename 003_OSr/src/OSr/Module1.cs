/*
 * Holds state and constants that the rest of the program shares as static fields. These include
 * tables of 101 rows, drawing objects, flags, directory strings and an import of user32
 * SendMessageA. Static field initializers run top to bottom the first time a static field is
 * touched. At that moment img2 takes the client size of the p1 control on the sosed form, and
 * Graf2 then draws into img2. The constants are numeric codes for box, label, pattern, checkbox
 * and option-button styles.
 */
using Microsoft.VisualBasic;
using System;
using System.Drawing;
namespace OSr
{
	[Microsoft.VisualBasic.CompilerServices.StandardModule()]
	sealed class Module1
	{
		public static System.Int16 i_cmb5;
		public static bool load_f = false;
		public static bool IsInitializing = false;
		public static string s_os;
		/// <summary>
		/// Each of these four int tables has 101 rows (indices 0 to 100) and 5 columns, so a row
		/// index that is valid in one is valid in all four.
		/// </summary>
		public static int[,] lfp1 = new int[101, 5];
		public static int[,] lfp2 = new int[101, 5];
		public static int[,] lfr1 = new int[101, 5];
		public static int[,] lfr2 = new int[101, 5];
		/// <summary>
		/// Uses the same 101-row span as the tables above, but with 3 double columns; lf below has
		/// 6 int columns.
		/// </summary>
		public static double[,] fg = new double[101, 3];
		public static int[,] lf = new int[101, 6];
		/// <summary>
		/// Holds one string per row index from 0 to 100, and each entry stays null until something
		/// assigns it.
		/// </summary>
		public static string[] stip = new string[101];
		/// <summary>
		/// Binds to the ANSI SendMessageA export. SetLastError lets callers read the failure code
		/// through Marshal.GetLastWin32Error after a call. lParam is passed by reference, so the
		/// callee can write back into the caller's variable.
		/// </summary>
		[System.Runtime.InteropServices.DllImport("user32", EntryPoint = "SendMessageA", ExactSpelling = true, CharSet = System.Runtime.InteropServices.CharSet.Ansi, SetLastError = true)]
		public static extern int SendMessage(int hwnd, int wMsg, int wParam, ref long lParam);

		public static string s_newver;
		public static System.Int16 i_keyform;
		/// <summary>
		/// The size is fixed once, when the static fields first initialize, so later resizing of p1
		/// does not change this bitmap.
		/// </summary>
		public static Bitmap img2 = new Bitmap(OSr.My.MyProject.Forms.sosed.p1.ClientRectangle.Width, OSr.My.MyProject.Forms.sosed.p1.ClientRectangle.Height);
		/// <summary>
		/// Must come after img2 because initializers run in declaration order; placed earlier, it
		/// would receive null and fail. Anything drawn through Graf2 lands in img2.
		/// </summary>
		public static System.Drawing.Graphics Graf2 = System.Drawing.Graphics.FromImage(img2);
		public static Pen Pen1 = new Pen(Color.White);
		public static Pen Pen2 = new Pen(Color.White);
		/// <summary>
		/// Size 8 is in the default unit, points.
		/// </summary>
		public static System.Drawing.Font drawFont1 = new System.Drawing.Font("Arial", 8);
		public static float ns_pole;
		public static bool b_pole;
		// решетка полупрозрачная
		public static bool b_pole_neravnomer;
		public static string s_pole;
		public static System.Int16 i_pole;
		public static int Box_Highlight;
		public static int Box_BackGround;
		public static int Box_Dimmed;
		public static bool b_sogla = true;
		public static bool b_astra = false;
		// Записывать данные в ASTRA
		public static bool b_astra_work = false;
		// В процессе записи данных в АСТРА
		public static System.DateTime t_astra;
		// Таймер записи последних изменений в текущем документе
		public const string svershion = "OS_4.12.8";
		public static string skey1;
		public static string sdir_;
		public static string skey;
		public static string stempdir = "";
		public static string stempdir_ = "";
		public static string stempdir_common = "";
		public const System.Int16 BOX_RAISED = 0;
		public const System.Int16 BOX_SUNKEN = 1;
		public const System.Int16 BOX_SUNKENLINE = 2;
		public const System.Int16 BOX_RAISEDLINE = 3;
		public const System.Int16 BOX_SHADOWED = 4;
		public const System.Int16 BOX_CLEARBACKGROUND = 5;
		public const System.Int16 BOX_BEVELED = 6;
		public const System.Int16 LBL_STANDARD = 0;
		public const System.Int16 LBL_RAISED = 1;
		public const System.Int16 LBL_SUNKEN = 2;
		public const System.Int16 LBL_LEFT = 0;
		public const System.Int16 LBL_CENTER = 1;
		public const System.Int16 LBL_RIGHT = 2;
		public const int BOX_WHITE = 0xFFFFFF;
		public const int BOX_LIGHTGRAY = 0xC0C0C0;
		public const int BOX_DARKGRAY = 0x808080;
		public const int BOX_BLACK = 0x0;
		public const System.Int16 PAT_ZIGZAG = 1;
		public const System.Int16 PAT_BRICKS = 2;
		public const System.Int16 PAT_LIGHTGRAY = 3;
		public const System.Int16 PAT_DIAMONDS = 4;
		public const System.Int16 PAT_CIRCLES = 5;
		public const System.Int16 PAT_BRUSHED = 6;
		public const System.Int16 PAT_SOLID = 7;
		public const System.Int16 PAT_CUSTOM = 99;
		////checkbox styles
		public const System.Int16 CHK_PICWIDTH = 24;
		// width of the complete check image
		public const System.Int16 CHK_PICHEIGHT = 20;
		// height of the complete check image
		public const System.Int16 CHK_XWIDTH = 10;
		// bitmap X top left corner
		public const System.Int16 CHK_XHEIGHT = 10;
		public const System.Int16 CHK_CHECKWIDTH = 8;
		// bitmap check top left corner
		public const System.Int16 CHK_CHECKHEIGHT = 8;
		public const System.Int16 CHK_BOXSUNKEN = 1;
		/// <summary>
		/// The checkbox codes rise in steps of 24, the value of CHK_PICWIDTH: 1, 25, 49, 73, 97,
		/// 121, 145.
		/// </summary>
		public const System.Int16 CHK_BOXRAISED = 25;
		public const System.Int16 CHK_DIAMONDSUNKEN = 49;
		public const System.Int16 CHK_DIAMONDRAISED = 73;
		public const System.Int16 CHK_BLUECHECK = 97;
		public const System.Int16 CHK_REDCHECK = 121;
		public const System.Int16 CHK_SMALLX = 145;
		public const System.Int16 CHK_LARGEX = 167;
		//option button styles
		public const System.Int16 OPT_OFF_3D = 193;
		/// <summary>
		/// The option codes keep the same 24 step, starting from 193: 193, 217, 241, 265.
		/// </summary>
		public const System.Int16 OPT_ON_3D = 217;
		public const System.Int16 OPT_OFF_DIAMOND = 241;
		public const System.Int16 OPT_ON_DIAMOND = 265;
		public const System.Int16 OPT_3D = 1;
		// boolean for crtlOptBtnApperance
		public const System.Int16 OPT_DIAMOND = 2;

		/// <summary>
		/// Has eight entries, indices 0 to 7.
		/// </summary>
		public static System.Int16[] FXBitArray = new System.Int16[8];
		public static System.Int16 FXTPPX;
		public static System.Int16 FXTPPY;
		public static System.Int16 ScaledFXTPPX;
		public static System.Int16 ScaledFXTPPY;
	}
}
