Option Strict Off
Option Explicit On
''' <summary>
''' Holds program-wide state as public module fields and arrays that forms and routines read and
''' write directly, alongside Win32 declarations for mutexes, window lookup, window messages and the
''' registry. The routines take their inputs from these globals or straight from form controls
''' rather than from parameters. They hand results back the same way, through fields such as iparr,
''' fplans, fplans1, SdlSegmentThree and k_bufer. A caller must therefore set the relevant globals,
''' for example ipris1, AngleNaL, CenterX and CenterY, or BugpFlag, before invoking the routine that
''' reads them. Two functions form an encode/decode pair that turns a string into fixed four-digit
''' groups and back, and a validation function inspects the load form field by field, showing a
''' message and returning True on the first failure.
''' </summary>
Module Module1
    Public i_row_skv As Short
    Public ipris1 As Short
    Public k_bufer As Short
    Public DnvPressure As Single
    Public snag_p As String
    Public D3Value1 As Short
    Public D3Value2 As Short
    Public D3Value3 As Short
    Public D3Value4 As Short
    Public D3Value5 As Short
    Public D3Value6 As Short
    Public D3Value7 As Short
    Public n_dlinsv As Single
    Public Const svershion As String = "SV_6.20.1"

    ''' <summary>
    ''' ANSI Win32 entry points: CreateMutexA creates or opens a named mutex and returns its handle,
    ''' while ReleaseMutex and CloseHandle release and close it. In these declarations handles
    ''' travel as 32-bit integers.
    ''' </summary>
    Public Declare Function CreateMutex Lib "kernel32" Alias "CreateMutexA" (ByVal lpMutexAttributes As Integer, ByVal bInitialOwner As Integer, ByVal lpName As String) As Integer
    Public Declare Function ReleaseMutex Lib "kernel32" (ByVal hMutex As Integer) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    ''' <summary>
    ''' SendMessageA with lParam typed as String, so the marshaller passes a pointer to an ANSI copy
    ''' of the text. This fits messages whose lParam is a string pointer, such as WM_SETTEXT,
    ''' declared below as 12.
    ''' </summary>
    Public Declare Function SendMessageSTRING Lib "user32.dll" Alias "SendMessageA" _
                                                                         (ByVal hwnd As Int32, _
                                                                          ByVal wMsg As Int32, _
                                                                          ByVal wParam As Int32, _
                                                                          ByVal lParam As String) As Int32

    ' The names go as plain strings, so that a name not given (vbNullString) goes as none; Mono's
    ' marshalling of a Declare's string otherwise fails on it.
    Public Declare Function FindWindow Lib "user32.dll" Alias "FindWindowA" _
                                                            (<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpClassName As String, _
                                                             <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpWindowName As String) As Int32
    ''' <summary>
    ''' 183 is the Win32 error code that GetLastError reports when CreateMutex opened a mutex that
    ''' already existed under the same name.
    ''' </summary>
    Public Const ERROR_ALREADY_EXISTS As Short = 183

    Public mutexvalue As Integer

    Public Const AppVer = "rennolix_2_2"
    ''' <summary>
    ''' FindWindowExA searches the child windows of hWnd1, starting after hWnd2, for a matching
    ''' class and caption; 0 for hWnd2 starts from the first child.
    ''' </summary>
    Declare Function FindWindowEx Lib "user32.dll" Alias "FindWindowExA" (ByVal hWnd1 As Int32, ByVal hWnd2 As Int32, _
<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpsz1 As String, _
<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpsz2 As String) As Int32

    ''' <summary>
    ''' Predefined registry root handles. As VB hex literals typed Int32, values with the high bit
    ''' set such as &amp;H80000000 are negative, which is the bit pattern RegOpenKeyEx expects for
    ''' hKey.
    ''' </summary>
    Public Const HKEY_CLASSES_ROOT As Int32 = &H80000000
    Public Const HKEY_CURRENT_CONFIG As Int32 = &H80000005
    Public Const HKEY_CURRENT_USER As Int32 = &H80000001
    Public Const HKEY_LOCAL_MACHINE As Int32 = &H80000002
    Public Const HKEY_USERS As Int32 = &H80000003
    Private Const ERROR_SUCCESS As Short = 0
    ''' <summary>
    ''' Standard registry access-right masks that can be combined with Or to build the samDesired
    ''' argument of RegOpenKeyEx.
    ''' </summary>
    Public Const STANDARD_RIGHTS_ALL As Int32 = &H1F0000
    Public Const KEY_QUERY_VALUE As Short = 1
    Public Const KEY_SET_VALUE As Short = 2
    Public Const KEY_CREATE_SUB_KEY As Short = 4
    Public Const KEY_ENUMERATE_SUB_KEYS As Short = 8
    Public Const KEY_NOTIFY As Short = 16
    Public Const KEY_CREATE_LINK As Short = 32
    Public Const SYNCHRONIZE As Int32 = &H100000
    Public Const KEY_ALL_ACCESS As Boolean = True

    ''' <summary>
    ''' RegOpenKeyExA returns ERROR_SUCCESS (0) when it succeeds and writes the opened key handle
    ''' into phkResult through ByRef. That handle must later be passed to RegCloseKey.
    ''' </summary>
    Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" _
                                     (ByVal hKey As Int32, ByVal lpSubKey As String, ByVal ulOptions As Int32, _
                                      ByVal samDesired As Int32, ByRef phkResult As Int32) As Int32

    Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" _
                                       (ByVal hKey As Int64, ByVal lpValueName As String, _
                                        ByVal lpReserved As Int64, ByVal lpType As Int64, _
                                        ByVal lpData As Int64, ByVal lpcbData As Int64) As Long
    Declare Function RegCloseKey Lib "advapi32.dll" _
                                 (ByVal hKey As Int32) As Int32
    Public s_proxy_adress As String = "00.000.000.000"
    Public s_proxy_port As String = "0000"
    Public s_proxy_logo As String = ""
    Public s_proxy_pass As String = ""
    Public b_proxy As Boolean = False
    Public b_form_kombi As Boolean = False
    Public b_form_kombi_1 As Boolean = False
    Public FisIndex As Short = 0
    Public Const WM_SETTEXT As Short = 12
    Public b_open_ispit As Boolean = False
    Public s_form4_t1 As String = ""
    Public s_form4_t3 As String = ""
    Public s_form4_t4 As String = ""
    Public load_f As Boolean = False

    ''' <summary>
    ''' The upper bound is read from the kombi form's MS1 column count when this module is first
    ''' initialized, which touches that form's default instance at that moment. Later changes to the
    ''' column count do not resize this array.
    ''' </summary>
    Public skombi(kombi.MS1.Cols) As Object
    Public So1bFlag As Boolean = False
    Public s_public_plan_skv_tb1 As String = "1000"

    Public RqnIndex As Short
    Public i_tutu As Short = -1

    ''' <summary>
    ''' VB array bounds are inclusive, so ibaza1(16, 5) has 17 by 6 elements and ibaza2(165) has
    ''' 166.
    ''' </summary>
    Public ibaza1(16, 5) As Short
    Public ibaza2(165) As Integer

    Public sname(3000) As String
    Public PileFloatTable(3000, 128) As Single
    Public KnchTable(1000, 20, 5) As Single
    Public b_loads As Boolean = False
    Public s_loads_bufer As String = ""
    ''' <summary>
    ''' fom_err walks LoadGrid rows 0 to con_dg1rowcount - 1, so that grid must have at least this
    ''' many rows or the Item lookups fail.
    ''' </summary>
    Public con_dg1rowcount As Short = 5
    Public MomentTable(1000, 165) As Single

    Public MsVisibility As Short
    ''' <summary>
    ''' 165 matches the inclusive upper bound of ibaza2 and of the second dimension of MomentTable
    ''' and sros, so an index running up to f_m_max stays inside those arrays.
    ''' </summary>
    Public Const f_m_max As Short = 165
    Public i_kol_import As Short
    Public kr_publik, kr_publik1 As Short
    Public SwellRadius As Single
    Public SwellFd As Single
    Public SwellV As Single
    Public ReportNos, ReportNcr As Single
    Public RevitString As String
    Public RevIndex As Short = 0
    Public bfrev As Boolean
    Public CoordX, CoordY, CoordZ As Integer
    Public s_torevit_name As String
    Public i_torevitstr_sh As Short
    Public i_torevitstr_ms1 As Short
    Public Ms1ChangeIndex As Short
    Public i_revit As Short
    Public i_trans_plan As Short
    Public corx_public As Integer
    Public cory_public As Integer


    Public bpole_public As Boolean
    Public stempdir As String = ""
    Public stempdir_ As String = ""

    Public stempdir_common As String = ""
    Public lbl1_color As Color
    Public sortd(13) As Boolean
    Public s_redpaket As String = "0000000000000000000000000"
    Public ToRevString As String = ""
    Public b_red As Boolean = False
    Public b_red_anser As Boolean = False
    Public n_rqn_rmin As Single
    Public n_rqn_rminx As Single
    Public n_rqn_rminy As Single

    Public RqnMcMomentX, RqnMcShearX As Single
    Public RqnMcMomentY, RqnMcShearY As Single

    Public RqnMcMomentX1, RqnMcShearX1 As Single
    Public RqnMcMomentY1, RqnMcShearY1 As Single
    Public RqnXy As Short = 0

    Public idlit, GraIndex As Short
    Public ForceQ3Right, ForceQ2Right, ForceQ1Right, MomentM3Left, MomentM2Left, MomentM1Left As Double
    Public MomentM1Right, MomentM2Right, MomentM3Right, MomentM4Right As Double
    Public ForceQ1Left, ForceQ2Left, ForceQ3Left, ForceQ4Right As Double
    Public ForceQ3RightAlt, ForceQ2RightAlt, ForceQ1RightAlt, MomentM3LeftAlt, MomentM2LeftAlt, MomentM1LeftAlt As Double
    Public MomentM1RightAlt, MomentM2RightAlt, MomentM3RightAlt, MomentM4RightAlt As Double
    Public ForceQ1LeftAlt, ForceQ2LeftAlt, ForceQ3LeftAlt, ForceQ4RightAlt As Double
    Public MomentM33Alt, MomentM33, dgma1_, dgma1, dgma2, dgma2_, ForceQ33, ForceQ33Alt As Double
    Public MomentM33Transfer As Double
    Public DispX2SAlt, DispX4S, DispX2S, DispX1S, DispX3S As Double
    Public DispX1SAlt, DispX3SAlt, DispX4SAlt, deeg As Double
    Public dyas_, dyas, dybs, dybs_, deegs1, deegs2 As Double
    Public SzrString, ShrString As String
    Public SdlString, SdlSegmentThree As String
    Public IsogsXIndex, isogsy_, IsogsX1Index, isogsy1_ As Short

    Public ianker_sv, ilenta As Short

    Public DnL As Double
    Public fsc_corr As Single = 1.0
    Public f_otmk_min As Single
    Public BttIndex As Short = 0
    Public b_act_karst As Boolean = False
    Public b_karst_is As Boolean = False
    Public i_trans_karst As Short
    Public b_key As Boolean = False
    Public S55String As String
    Public b_licenz_napomin As Boolean = True
    Public b_licenz_napomin1 As Boolean = False
    Public d_licenz_napomin As Date
    Public spassmail As String = "MAIL_PASSWORD_PLACEHOLDER_1"
    Public spassmail1 As String = "MAIL_PASSWORD_PLACEHOLDER_2"
    Public b_zond_otchet As Boolean = False
    Public Cmb9Index As Short = -1
    Public b_karst_act As Boolean = False
    Public MrzTable1(12, 15) As Single
    Public MrzTable2(12, 3) As Single
    Public MrzIndex As Short = 0
    Public n_qwall, n_mwall As Single
    Public n_mwall_, n_qwall_ As Single
    Public n_qwalls_ As Single
    Public n_qwalls As Single
    Public n_mwalls As Single
    Public n_mwalls_ As Single
    Public n_nwalls As Single
    Public n_nwalls_ As Single
    Public NnZ, NnZv, NnZeq, NnZeqv As Single
    Public NnZIndex, NnWIndex As Short
    Public Tm44Index, Tm55Index As Short
    Public OsString As String
    Public isvsto As Short
    Public AcdIndex As Short
    Public Timer18Index, imtt As Short
    Public KrIndex, KrComIndex As Short
    Public iact4 As Short
    Public ivibor_x As Short = -1
    Public idapk, idak, idap, DaIndex, DbIndex As Short
    Public DbpIndex, DbkIndex, DbpkIndex As Short
    Public PolStrings(20) As String
    Public Timer1IndexAlt As Short = 0
    Public info5_b As Boolean = False
    Public b_admin As Boolean = False
    Public b_fom_close As Boolean = False
    Public DwgScaleIndex As Short
    Public idoppol As Short
    Public DwgIndex, DwgDIndex, TimCount As Short

    Public lrabzonex2 As Integer
    Public lrabzonex1 As Integer
    Public lrabzoney1 As Integer
    Public lrabzoney2 As Integer
    Public lrabzonex2_ As Integer
    Public lrabzonex1_ As Integer
    Public lrabzoney1_ As Integer
    Public lrabzoney2_ As Integer
    Public nugol As Single
    Public nhotri_os As Single

    Public Ss1String As String

    Public Sf44String As String

    Public NdsvTable1(11, 6) As Single
    Public NdsvTable2(11, 8) As Single
    Public NdsvTable3(14, 10) As Single
    Public NdsvTable4(15, 10) As Single
    Public NdsvTable5(11, 8) As Single
    Public nabc(28, 13) As Single
    Public nabc1(23, 10) As Single

    Public PovnIndex(1000) As Short
    Public nkif(1000, 41) As Single
    ''' <summary>
    ''' make_plans reads column 1 of a row as a count n and sums columns 32 to 31 + n. With the
    ''' column bound at 61, a count above 30 would run past the row.
    ''' </summary>
    Public LskvTable(1000, 61) As Integer

    '========================================================================
    'LskvTable (0,1)=количество ростверков в кусте
    'LskvTable (...,4)= высота условного ростверка в см
    'LskvTable (...,5)= диаметр условного ростверка в см
    'LskvTable (i,j)= 1-длина 2-ширина 3-масса 4-расстояние от 0 оси до центра тяжести по Х в см 5- -//-по Y в см
    'LskvTable (...,9)=0-не опр. глубина забивки до 3-забивные,4-буронабивные, 6- бурозабивные
    'LskvTable (...,10)= количество рядов в плане
    'LskvTable (...,11)= количество свай в рядах
    'LskvTable (...,17)= 1- расчет сваи на поперечную силу по полному сопротивлению, 2- без учета сопротивления ростверка
    'LskvTable (...,18)=количество испытаний
    '========================================================================
    Public ivibor1, ivibor As Short
    Public ivibor2 As Short
    Public ExtraForceXSv, ExtraForceYSv As Single
    Public ExtraMomentXUsf, ExtraMomentYUsf As Single
    Public KrkfIndex As Short

    Public SotPol As String
    Public UsIndex As Short
    Public ExtraQa, ExtraQb As Single
    Public ExtraFqb, fndop, ExtraFqa, fmadop, ExtraFmb As Single
    Public ExtraFqbG, fndop_g, ExtraFqaG, fmadop_g, ExtraFmbG As Single
    Public StzTable(1000, 2) As String
    Public i_callris As Short
    Public SfmTable(1000, 2), s_pole, FrmName1 As String
    Public SfmTable1(1000, 2) As String

    Public FrmTimer3Index As Short
    Public err_tmr3 As Short
    Public s_newver As String

    Public IsfmTable(1000, 14) As Short
    Public skarst As String = "123456789"
    Public i_skarst As Short = 0

    Public i_keyform As Short
    Public b_soglash As Boolean = True
    Public b_contr_skvaj As Boolean

    Public SvvCount, ipodarmsva, ierror, HChangeIndex, LastHChangeIndex As Short

    ''' <summary>
    ''' priss1 reads column 32 of the row chosen by ipris1 as slash-separated text.
    ''' </summary>
    Public sros(1000, 165) As String
    Public PrissZ, FiOtr, FiOtrZ, FiOtrS, FiOtrSwell As Single
    Public iarm_sva As Short
    Public SwellHgl As Single
    Public WrIndex, WrIndex1 As Short

    Public itimer15 As Short
    Public info_all(1000, 11) As Short
    Public SvKfiTable(1000, 5) As String

    Public sv_kfi_color(1000, 5) As Color

    '======================================
    'sv_kfi_color(i,4)-маркировка судоходства
    'sv_kfi_color(i,1)-колич. сваи в кусте
    'sv_kfi_color(i,2)-длина сваи
    'sv_kfi_color(i,3)-сечение сваи
    '======================================
    Public nmep_max, nqep_max, nqepeq_max, nmepeq_max As Single
    Public RosnTable(1000, 121) As String
    Public RosnKTable(0, 121) As String, RosnWTable(0, 121) As String 'переписка массива RosnTable(i_k,...)-основные данные куста скважины
    Public srosk(1000, 301) As String
    Public NskvTable(1000, 151) As Single 'i*152-но.
    Public IshFTable(1000) As Short, IshFTable1(1000) As Short
    Public iuvel As Single = 1.0
    Public igemp(1000, 15) As Short
    Public igemp1(1000, 15) As Short
    Public likisp(1000, 3) As Integer
    Public ssna(1000, 21) As String
    Public b_wall As Short = 0
    Public itsv As Short
    Public Kiuo As Single

    Public b_arm_close As Boolean = False
    Public NynCoef1 As Single = 1.2
    Public NynCoef2 As Single = 1.15
    Public NynCoef3 As Single = 1.1
    Public sdir_ As String
    Public FdIndex As Short
    Public irasu As Short
    Public Timer1Index As Short
    Public n_cos_max, n_cos_min As Single

    Public info As Short, info4 As Short, info5 As Short, info7 As Short


    ''' <summary>
    ''' Has the same upper bound (61) as the second dimension of LskvTable, so it can hold one full
    ''' LskvTable row.
    ''' </summary>
    Public LskviValues(61) As Integer
    Public SkvNames(1000) As String

    Public b_rqn_text2_change As Boolean = False
    Public b_contr_rqn_epuri As Boolean = False

    Public n_rast_do_max_momenta As Integer
    Public irasfd As Short

    Public Index14, Timer13Index As Short

    Public skey1, skey As String
    Public SlskviString, SlskviString1 As String
    Public sfplans As String = ""
    Public SeIndex As Short


    ''' <summary>
    ''' This COM Scripting.FileSystemObject is created when the module initializes. The Scripting
    ''' runtime must therefore be registered on the machine before any member of this module is
    ''' first touched.
    ''' </summary>
    Public FileSystem As New Scripting.FileSystemObject

    Public b_karst_ch(2) As Boolean
    Public auto_tb1 As String = ""
    Public auto_tb2 As String = ""
    Public auto_tb3 As String = ""
    Public auto_tb4 As String = ""
    Public auto_ch1 As Boolean = False
    Public auto_cb1 As Short = -1
    Public auto_cb2 As Short = -1
    Public auto_cb3 As Short = -1
    Public auto_start As Boolean = False
    Public ZtmFlag As Boolean = False
    Public b_exit As Boolean = False
    Public b_3dplan As Boolean = False
    Public IspRFlag As Boolean
    Public IspNFlag As Boolean
    Public b_isp_stat As Boolean
    Public IspQFlag As Boolean
    Public IspMFlag As Boolean
    Public IspRValue, IspQValue, IspNValue, IspMValue As Single
    Public IspQFlag1, IspMFlag1 As Boolean
    Public IspRFlag1, IspNFlag1 As Boolean

    Public SvrFlag As Boolean = False

    Public n_vich_p As Single
    Public FpnP As Single
    Public info11 As Short
    Public ItpTable(8, 7) As Short
    Public CpIndex, CplIndex, CrIndex, C22Index, C1Index, ccopy, C2Index, C3Index, Cr1Index, Cr2Index As Short

    Public UsString4 As String
    Public UsString2 As String
    Public UlString As String
    Public UkString As String
    Public UsString1 As String
    Public UsString3 As String
    Public UfString As String
    Public UfbString As String

    Public VshValue2, VshValue, vsho, Vc3Value, vsho11 As Single

    Public itsv_public_fom As Short
    Public nb0_public, ne_public, nae_public, ni_public, ncpk_total, ncpk_total_ll As Single
    Public ieb_public As Integer
    Public bgrid1 As Boolean
    Public icallnn, ikontr As Short
    Public strans, istrans As String
    Public KztabIndex As Short
    Public ims11row As Short
    Public luvelx, luvely, luvelxd, luvelyd As Integer
    Public iudal As Short
    Public fplans, fplans1, fplans_s, fpans_kot_chistka As Single
    Public EdFlag As Boolean
    Public ib_nmax As Short
    Public OsValue1, OsValue2 As Single
    Public OsIndex As Integer
    Public nmax_polot, nmin_polot, nfd_polot, nfdu_polot, nfdz_polot, nfduz_polot As Single
    Public ssem_polot As String
    Public barsv_polot, barr_polot As Boolean
    Public nmax_polot1, nmin_polot1, nfd_polot1, nfdu_polot1, nfdz_polot1, nfduz_polot1 As Single
    Public limax1_public, limax0_public As Integer

    Public kaktiv As Short
    Public b_ss_plus, b_ss_minus As Boolean
    Public CfFlag1, IoIndex, ilsp1, ilsp2, ilsp, ChtIndex As Short
    Public CfIndex, CbIndex As Short
    Public VscValue, VscValue1 As Single
    Public CetIndex, cfil As Short
    Public VshValue3, VshValue4 As Single
    Public CkpIndex, CkplIndex, CkbIndex, CkshIndex As Short
    ''' <summary>
    ''' Rotation in degrees that ugol_povorot adds to each point's angle after converting it to
    ''' radians with AngleNaL / 180 * pi.
    ''' </summary>
    Public AngleNaL As Single
    ''' <summary>
    ''' Pivot of the rotation performed by ugol_povorot.
    ''' </summary>
    Public CenterX, CenterY As Integer
    ''' <summary>
    ''' Opposite corners of a rectangle. When BugpFlag is False, ugol_povorot takes its four points
    ''' from these in the order (TrX1,TrY2), (TrX2,TrY2), (TrX2,TrY1), (TrX1,TrY1).
    ''' </summary>
    Public TrX1, TrX2, TrY1, TrY2 As Integer

    Public Const BOX_RAISED As Short = 0
    Public Const BOX_SUNKEN As Short = 1
    Public Const BOX_SUNKENLINE As Short = 2
    Public Const BOX_RAISEDLINE As Short = 3
    Public Const BOX_SHADOWED As Short = 4
    Public Const BOX_CLEARBACKGROUND As Short = 5
    Public Const BOX_BEVELED As Short = 6
    Public Const LBL_STANDARD As Short = 0
    Public Const LBL_RAISED As Short = 1
    Public Const LBL_SUNKEN As Short = 2
    Public Const LBL_LEFT As Short = 0
    Public Const LBL_CENTER As Short = 1
    Public Const LBL_RIGHT As Short = 2
    Public Const BOX_WHITE As Integer = &HFFFFFF
    Public Const BOX_LIGHTGRAY As Integer = &HC0C0C0
    Public Const BOX_DARKGRAY As Integer = &H808080
    Public Const BOX_BLACK As Integer = 0
    Public Const PAT_ZIGZAG As Short = 1
    Public Const PAT_BRICKS As Short = 2
    Public Const PAT_LIGHTGRAY As Short = 3
    Public Const PAT_DIAMONDS As Short = 4
    Public Const PAT_CIRCLES As Short = 5
    Public Const PAT_BRUSHED As Short = 6
    Public Const PAT_SOLID As Short = 7
    Public Const PAT_CUSTOM As Short = 99
    Public Const CHK_PICWIDTH As Short = 24
    Public Const CHK_PICHEIGHT As Short = 20
    Public Const CHK_XWIDTH As Short = 10
    Public Const CHK_XHEIGHT As Short = 10
    Public Const CHK_CHECKWIDTH As Short = 8
    Public Const CHK_CHECKHEIGHT As Short = 8
    ''' <summary>
    ''' From CHK_BOXSUNKEN through CHK_SMALLX the values step by 24, the same as CHK_PICWIDTH.
    ''' </summary>
    Public Const CHK_BOXSUNKEN As Short = 1
    Public Const CHK_BOXRAISED As Short = 25
    Public Const CHK_DIAMONDSUNKEN As Short = 49
    Public Const CHK_DIAMONDRAISED As Short = 73
    Public Const CHK_BLUECHECK As Short = 97
    Public Const CHK_REDCHECK As Short = 121
    Public Const CHK_SMALLX As Short = 145
    Public Const CHK_LARGEX As Short = 167
    Public Const OPT_OFF_3D As Short = 193
    Public Const OPT_ON_3D As Short = 217
    Public Const OPT_OFF_DIAMOND As Short = 241
    Public Const OPT_ON_DIAMOND As Short = 265
    Public Const OPT_3D As Short = 1
    Public Const OPT_DIAMOND As Short = 2
    Public Box_Highlight, Box_BackGround, Box_Dimmed As Integer
    Public FxtPpX, FXTPPY, ScaledFXTPPX, ScaledFXTPPY As Short

    Public VynTable(100) As Single
    Public VrazTable(100, 2) As Single
    Public UosTable(2, 100) As String

    Public VboTable(25, 9) As Single
    Public VboTableAlt(31, 17) As Single
    Public CarTable1(100, 6, 10) As Short
    Public CarTable2(100, 6, 7) As Short
    Public CarTable3(100, 4) As Short
    Public CarTable4(100, 4) As Short
    Public CarTable5(100, 4) As Short
    Public CarTable6(100, 4) As Short
    Public CarTable7(100, 9) As Short
    Public CshvTable(100, 6, 2) As Short
    Public SyTable(100, 5) As Integer
    Public SxTable(100, 5) As Integer
    Public HcTable(100, 5) As Integer
    Public PaTable(100, 6) As Integer
    Public HTable(100, 6) As Integer
    Public PxTable(100, 6) As Integer
    Public PyTable(100, 6) As Integer
    Public DxTable(100, 6) As Integer
    Public DyTable(100, 6) As Integer
    Public HbTable(100, 6, 48) As Integer
    Public BxTable(100, 6, 48) As Integer
    Public ByTable(100, 6, 48) As Integer
    Public VbTable(100, 6, 48) As Single

    Public VbmTable(100, 6, 37) As Short
    Public VbmTable1(100, 6, 37) As Short

    Public CbvTable(100, 6, 48) As Short
    Public OyTable(100, 6, 2) As Integer
    Public OxTable(100, 6, 2) As Integer
    Public OhTable(100, 6, 2) As Integer
    Public OoTable(100, 6, 2) As Integer
    Public OsTable(100, 6, 2) As Integer
    Public KTable1(100, 5) As Integer
    Public KTable2(100, 5) As Integer
    Public KTable3(100, 5) As Integer
    Public KTable4(100, 5) As Integer
    Public KTable5(100, 6) As Integer
    Public KTable6(100, 6) As Integer
    Public KTable7(100, 6) As Integer
    Public KTable8(100, 6) As Integer

    Public b_list As Boolean = False

    Public dsys9, dsys5, dsys3, dsys1 As Double
    Public DvvValue, dsys, dsys2, dsys4, dsys6, dsys7, dott, dsyss As Double
    Public SysText8, SysText6, SysText66, SysText4, SysText2, SysText, SysText1, SysText3, SysText5, SysText7, SysText9, SysText99, SysText999 As String
    Public dsys77, dsys55, dsys44, dsys66, dsysss As Double
    Public syscheck, SysText33, SysText11, SysText22, SysText44 As String
    Public S11SysText, S11SysText1 As String

    Public SsString As String
    Public ttime As Date
    Public DriveInfo As Scripting.Drive

    ''' <summary>
    ''' When False, ugol_povorot starts from the TrX/TrY rectangle. When True it rotates the points
    ''' already in iparr, so successive calls accumulate rotation.
    ''' </summary>
    Public BugpFlag As Boolean = False
    ''' <summary>
    ''' Chooses the angle convention in ugol_povorot. False measures angles clockwise from the -Y
    ''' direction, which is up on a screen where Y grows downward. True measures them from +Y toward
    ''' +X.
    ''' </summary>
    Public BugpyFlag As Boolean = False
    ''' <summary>
    ''' Number of iparr points that ugol_povorot processes. Since iparr has indices 0 to 3, a value
    ''' above 4 would index past the array.
    ''' </summary>
    Public BugpCount As Short = 4
    ''' <summary>
    ''' Output of ugol_povorot and, when BugpFlag is True, also its input.
    ''' </summary>
    Public iparr(3) As Point
    Public FXBitArray(7) As Short

    ''' <summary>
    ''' Encodes s as decimal digits in four-character groups: a random key i_r from 0 to 1000, then
    ''' the length of s, then one group per character of s padded to 250 characters. Each group is
    ''' written with Format(value, "0000"), so decoding by proxy_out_code depends on every value
    ''' staying below 10000. Example with i_r = 100 and s = "AB": "0433" (100 + 333), "0102" (2 +
    ''' 100), "0166" for A (65 + 100 + 1), "0168" for B (66 + 100 + 2), then 248 filler groups.
    ''' </summary>
    Function proxy_to_code(ByVal s As String) As String
        Dim i_r As Short
        Dim jr As Single
        Dim ss As String
        Dim i As Short
        ' Randomize seeds Rnd from the system timer, so the key, and with it the whole output,
        ' differs between calls even for the same input.
        Randomize()
        jr = 1000 * Rnd()
        ' Assigning the Single to a Short rounds it, which gives a key from 0 to 1000.
        i_r = jr
        ss = s

        ' After padding, every input shorter than 250 characters yields output of the same size, 4
        ' + 4 + 250 * 4 = 1008 digits. The true length still travels in the second group, which
        ' lets proxy_out_code drop the filler. Input of 250 characters or more is not padded.
        If Len(s) < 250 Then
            For i = Len(s) + 1 To 250
                ss = ss & Chr(65 + CShort(Rnd(50)))
            Next
        End If

        proxy_to_code = Format(i_r + 333, "0000")
        proxy_to_code = proxy_to_code & Format(Len(s) + i_r, "0000")
        For i = 1 To Len(ss)
            ' Adding the position i as well as the key makes equal characters encode to different
            ' groups. For padded input the largest group is 255 + 1000 + 250 = 1505, which stays
            ' within four digits.
            proxy_to_code = proxy_to_code & Format(Asc(Mid(ss, i, 1)) + i_r + i, "0000")
        Next
    End Function

    ''' <summary>
    ''' Reverses proxy_to_code by reading s four characters at a time. The first group minus 333
    ''' recovers the key is0, and the second group minus is0 recovers the original length is3. Each
    ''' later group minus is0 and its 1-based position gives a character code. Decoding the example
    ''' "0433 0102 0166 0168 ..." yields is0 = 100 and is3 = 2, then 166 - 100 - 1 = 65 ("A") and
    ''' 168 - 100 - 2 = 66 ("B"). An empty s returns an empty string.
    ''' </summary>
    Function proxy_out_code(ByVal s As String) As String
        Dim ii, i_col As Short
        Dim is0, is3 As Short
        Dim jj As Short
        Dim kk As Short
        Dim s_buf As String
        jj = 0
        s_buf = ""
        i_col = 1
        proxy_out_code = ""
        For ii = 1 To Len(s)
            ' jj counts the characters collected into s_buf. Each branch below resets it at four,
            ' so s_buf holds exactly one group when it is parsed.
            If jj <= 4 Then
                s_buf = s_buf & Mid(s, ii, 1)
                jj = jj + 1
            End If
            If jj = 4 Then
                ' Position 4 ends the first group, which carries the key offset by 333.
                If ii = 4 Then
                    is0 = Val(s_buf) - 333
                    s_buf = ""
                    jj = 0
                End If
                ' Position 8 ends the second group. Because is0 is already known, the original
                ' length can be recovered from it.
                If ii = 8 Then
                    is3 = Val(s_buf) - is0
                    s_buf = ""
                    jj = 0
                End If
                ' Only the first is3 groups after the header are decoded, so padding groups are
                ' never turned into characters. Val accepts leading zeros such as "0166".
                If ii > 8 And i_col <= is3 Then
                    kk = Val(s_buf) - is0 - i_col
                    s_buf = ""
                    jj = 0
                    i_col = i_col + 1
                    proxy_out_code = proxy_out_code & Chr(kk)
                    jj = 0
                End If
            End If
            ' Once is3 characters have been recovered, the loop stops without reading the filler.
            ' For is3 = 0, which is an encoded empty string, it stops at position 9.
            If ii > 8 And i_col > is3 Then
                Exit For
            End If
        Next
    End Function


    ''' <summary>
    ''' Validates FoundationLoadForm in a fixed order and stops at the first failure, showing a
    ''' warning box (style 48) and returning True. False means every check that ran passed. Values
    ''' are read with Val, which parses a leading number with a period as decimal separator and
    ''' yields 0 for blank or non-numeric text, so an empty box counts as zero. The order matters
    ''' because each message assumes the earlier checks passed.
    ''' </summary>
    Function fom_err() As Boolean
        fom_err = False
        ' Only the first static load value is required to be non-negative; the other four static
        ' values may be negative.
        If Val(FoundationLoadForm._Text1_5.Text) < 0 Then
            MsgBox("Значение вертикальной расчетной статической нагрузки должно быть положительным.", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        ' Each load group is checked in two stages. If all five values are zero, the group is
        ' missing entirely. Otherwise the four values after the first (T, M) must not all be zero,
        ' even when the first is set.
        If Val(FoundationLoadForm._Text1_5.Text) = 0 And Val(FoundationLoadForm._Text1_6.Text) = 0 And Val(FoundationLoadForm._Text1_7.Text) = 0 And Val(FoundationLoadForm._Text1_8.Text) = 0 And Val(FoundationLoadForm._Text1_9.Text) = 0 Then
            MsgBox("Не заданы расчетные статические нагрузки.", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        If Val(FoundationLoadForm._Text1_6.Text) = 0 And Val(FoundationLoadForm._Text1_7.Text) = 0 And Val(FoundationLoadForm._Text1_8.Text) = 0 And Val(FoundationLoadForm._Text1_9.Text) = 0 Then
            MsgBox("Не заданы расчетные статические нагрузки (T,M).", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        ' Reliability coefficients must be at least 1, so 0.9 or a blank box fails.
        If Val(FoundationLoadForm.TextBox9.Text) < 1 Then
            MsgBox("Некорректно задан коэффициент надежности для расчетных статических нагрузок.", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        ' Combination 1 of the equivalent loads is mandatory and uses the same two-stage test as
        ' the static loads.
        If Val(FoundationLoadForm.TextBox20.Text) = 0 And Val(FoundationLoadForm.TextBox21.Text) = 0 And Val(FoundationLoadForm.TextBox22.Text) = 0 And Val(FoundationLoadForm.TextBox23.Text) = 0 And Val(FoundationLoadForm.TextBox24.Text) = 0 Then
            MsgBox("Не заданы расчетные эквивалентные статические нагрузки (сочетание 1).", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        If Val(FoundationLoadForm.TextBox21.Text) = 0 And Val(FoundationLoadForm.TextBox22.Text) = 0 And Val(FoundationLoadForm.TextBox23.Text) = 0 And Val(FoundationLoadForm.TextBox24.Text) = 0 Then
            MsgBox("Не заданы расчетные эквивалентные статические нагрузки (T,M) (сочетание 1).", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        ' Combination 2 is optional: when all five of its values are zero the group is skipped. A
        ' partly filled group must have a non-zero value among TextBox16 to TextBox19.
        If Val(FoundationLoadForm.TextBox15.Text) = 0 And Val(FoundationLoadForm.TextBox16.Text) = 0 And Val(FoundationLoadForm.TextBox17.Text) = 0 And Val(FoundationLoadForm.TextBox18.Text) = 0 And Val(FoundationLoadForm.TextBox19.Text) = 0 Then
        Else
            If Val(FoundationLoadForm.TextBox16.Text) = 0 And Val(FoundationLoadForm.TextBox17.Text) = 0 And Val(FoundationLoadForm.TextBox18.Text) = 0 And Val(FoundationLoadForm.TextBox19.Text) = 0 Then
                MsgBox("Не заданы расчетные эквивалентные статические нагрузки (T,M) (сочетание 2).", 48, "Нагрузки")
                fom_err = True
                Exit Function
            End If
        End If
        ' TextBox25 to TextBox29 are checked one by one so that the message names the coefficient
        ' that failed.
        If Val(FoundationLoadForm.TextBox25.Text) < 1 Then
            MsgBox("Некорректно задан коэффициент надежности для расчетной эквивалентной статической нагрузки Р.", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        If Val(FoundationLoadForm.TextBox26.Text) < 1 Then
            MsgBox("Некорректно задан коэффициент надежности для расчетной эквивалентной статической нагрузки Ма.", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        If Val(FoundationLoadForm.TextBox27.Text) < 1 Then
            MsgBox("Некорректно задан коэффициент надежности для расчетной эквивалентной статической нагрузки Mb.", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        If Val(FoundationLoadForm.TextBox28.Text) < 1 Then
            MsgBox("Некорректно задан коэффициент надежности для расчетной эквивалентной статической нагрузки Та.", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        If Val(FoundationLoadForm.TextBox29.Text) < 1 Then
            MsgBox("Некорректно задан коэффициент надежности для расчетной эквивалентной статической нагрузки Tb.", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        ' RadioButton3/RadioButton4 and ComboBox1 are required choices; a SelectedIndex of -1
        ' means nothing has been picked.
        If FoundationLoadForm.RadioButton3.Checked = False And FoundationLoadForm.RadioButton4.Checked = False Then
            MsgBox("Укажите единицу измерения.", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        If FoundationLoadForm.ComboBox1.SelectedIndex < 0 Then
            MsgBox("Выберите вид машины.", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        ' A zero or blank speed is rejected here.
        If Val(FoundationLoadForm.TextBox6.Text) = 0 Then
            MsgBox("Задайте количество оборотов в минуту.", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        ' Above 1000 the function returns False at this point. The dynamic load, oscillation plane
        ' and equipment grid checks below therefore run only when this value is at most 1000.
        If Val(FoundationLoadForm.TextBox6.Text) > 1000 Then
            Exit Function
        End If
        If Val(FoundationLoadForm.TextBox1.Text) = 0 And Val(FoundationLoadForm.TextBox2.Text) = 0 And Val(FoundationLoadForm.TextBox3.Text) = 0 And Val(FoundationLoadForm.TextBox4.Text) = 0 And Val(FoundationLoadForm.TextBox5.Text) = 0 Then
            MsgBox("Не заданы нормативные динамические нагрузки (сочетание 1).", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        If Val(FoundationLoadForm.TextBox2.Text) = 0 And Val(FoundationLoadForm.TextBox3.Text) = 0 And Val(FoundationLoadForm.TextBox4.Text) = 0 And Val(FoundationLoadForm.TextBox5.Text) = 0 Then
            MsgBox("Не заданы нормативные динамические нагрузки (T,M) (сочетание 1).", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        ' The same optional-combination rule applies to the dynamic loads of combination 2
        ' (TextBox10 to TextBox14).
        If Val(FoundationLoadForm.TextBox10.Text) = 0 And Val(FoundationLoadForm.TextBox11.Text) = 0 And Val(FoundationLoadForm.TextBox12.Text) = 0 And Val(FoundationLoadForm.TextBox13.Text) = 0 And Val(FoundationLoadForm.TextBox14.Text) = 0 Then
        Else
            If Val(FoundationLoadForm.TextBox11.Text) = 0 And Val(FoundationLoadForm.TextBox12.Text) = 0 And Val(FoundationLoadForm.TextBox13.Text) = 0 And Val(FoundationLoadForm.TextBox14.Text) = 0 Then
                MsgBox("Не заданы нормативные динамические нагрузки (T,M) (сочетание 2).", 48, "Нагрузки")
                fom_err = True
                Exit Function
            End If
        End If
        If FoundationLoadForm.RadioButton5.Checked = False And FoundationLoadForm.RadioButton6.Checked = False Then
            MsgBox("Укажите расположение плоскости колебаний", 48, "Плоскость колебаний")
            fom_err = True
            Exit Function
        End If

        ' The oscillation plane decides which set must hold a non-zero value. RadioButton5
        ' requires one among TextBox3, TextBox5, TextBox12 and TextBox14 across both combinations.
        ' Otherwise one among TextBox2, TextBox4, TextBox11 and TextBox13 is required.
        If FoundationLoadForm.RadioButton5.Checked = True Then
            If Val(FoundationLoadForm.TextBox5.Text) = 0 And Val(FoundationLoadForm.TextBox14.Text) = 0 And Val(FoundationLoadForm.TextBox3.Text) = 0 And Val(FoundationLoadForm.TextBox12.Text) = 0 Then
                MsgBox("Не заданы нормативные динамические нагрузки Tb, Mb.", 48, "Нагрузки")
                fom_err = True
                Exit Function
            End If
        Else
            If Val(FoundationLoadForm.TextBox4.Text) = 0 And Val(FoundationLoadForm.TextBox13.Text) = 0 And Val(FoundationLoadForm.TextBox2.Text) = 0 And Val(FoundationLoadForm.TextBox11.Text) = 0 Then
                MsgBox("Не заданы нормативные динамические нагрузки Ta, Ma.", 48, "Нагрузки")
                fom_err = True
                Exit Function
            End If
        End If
        Dim i_col As Short
        Dim x_obor As Single
        x_obor = 0
        ' Empty cells are first set to "" so that ToString can be called on them, which also
        ' writes back into the grid. Commas are replaced by periods because Val accepts only a
        ' period as decimal separator, so "2,5" counts as 2.5 rather than 2.
        For i_col = 0 To con_dg1rowcount - 1
            If FoundationLoadForm.LoadGrid.Item(0, i_col).Value = Nothing Then
                FoundationLoadForm.LoadGrid.Item(0, i_col).Value = ""
            End If
            x_obor = x_obor + Val(Replace(FoundationLoadForm.LoadGrid.Item(0, i_col).Value.ToString, ",", ".", , , ))
        Next
        ' The test is on the sum of column 0 across the rows, so at least one row must contribute
        ' a non-zero value.
        If x_obor = 0 Then
            MsgBox("Задайте как минимум один элемент оборудования.", 48, "Нагрузки")
            fom_err = True
            Exit Function
        End If
        ' Column 3 must not be negative in any row. Blank cells count as 0 and pass.
        For i_col = 0 To con_dg1rowcount - 1
            If FoundationLoadForm.LoadGrid.Item(3, i_col).Value = Nothing Then
                FoundationLoadForm.LoadGrid.Item(3, i_col).Value = ""
            End If
            x_obor = Val(Replace(FoundationLoadForm.LoadGrid.Item(3, i_col).Value.ToString, ",", ".", , , ))
            If x_obor < 0 Then
                MsgBox("Координата Z элемента оборудования не может быть отрицательной.", 48, "Координата Z")
                fom_err = True
                Exit Function
            End If
        Next

        x_obor = 0
        For i_col = 0 To con_dg1rowcount - 1
            If FoundationLoadForm.LoadGrid.Item(4, i_col).Value = Nothing Then
                FoundationLoadForm.LoadGrid.Item(4, i_col).Value = ""
            End If
            x_obor = Val(Replace(FoundationLoadForm.LoadGrid.Item(4, i_col).Value.ToString, ",", ".", , , ))
            If x_obor > 0 Then
                x_obor = Val(Replace(FoundationLoadForm.LoadGrid.Item(4, i_col).Value.ToString, ",", ".", , , ))
                If x_obor = 0 Then
                    MsgBox("Для элемента оборудования необходимо задать значение Sф.", 48, "Момент инерции")
                    fom_err = True
                    Exit For
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Splits sros(ipris1, 32) on "/" and stores the third segment in SdlSegmentThree, so ipris1
    ''' must be set to the row first. Example: "12/40/7.5" gives "7.5". Text with fewer than two
    ''' slashes leaves SdlSegmentThree empty. Anything after a third slash is dropped because no
    ''' segment past the third is collected.
    ''' </summary>
    Sub priss1()
        Dim trrr, s1, s2, s3 As String
        Dim ii, i As Short
        s1 = ""
        s2 = ""
        s3 = ""
        i = 1
        For ii = 1 To Len(sros(ipris1, 32))
            trrr = Mid(sros(ipris1, 32), ii, 1)
            ' Each slash advances the segment counter i, and the slash itself is not copied into
            ' any segment.
            If trrr = "/" Then
                i = i + 1
            Else
                If i = 1 Then
                    s1 = s1 & trrr
                End If
                If i = 2 Then
                    s2 = s2 & trrr
                End If
                If i = 3 Then
                    s3 = s3 & trrr
                End If
            End If
        Next ii
        SdlSegmentThree = s3
    End Sub
    ''' <summary>
    ''' Rebuilds ispitan.dgv1 from scratch with eleven fixed columns keyed k1 to k11, removing any
    ''' earlier rows and columns first. Each column is made NotSortable, so clicking a header cannot
    ''' reorder the rows the caller fills in afterwards.
    ''' </summary>
    Sub ConfigureTestGrid()

        ispitan.dgv1.Columns.Clear()
        ispitan.dgv1.Rows.Clear()

        ispitan.dgv1.Columns.Add("k1", "Ростверки")
        ispitan.dgv1.Columns.Item("k1").SortMode = DataGridViewColumnSortMode.NotSortable

        ispitan.dgv1.Columns.Add("k2", "Свай в кусте/всего, шт.")
        ispitan.dgv1.Columns.Item("k2").SortMode = DataGridViewColumnSortMode.NotSortable

        ispitan.dgv1.Columns.Add("k3", "Отметка верха сваи, м")
        ispitan.dgv1.Columns.Item("k3").SortMode = DataGridViewColumnSortMode.NotSortable

        ispitan.dgv1.Columns.Add("k4", "Отметка низа сваи, м")
        ispitan.dgv1.Columns.Item("k4").SortMode = DataGridViewColumnSortMode.NotSortable

        ispitan.dgv1.Columns.Add("k5", "Длина сваи в грунте, м")
        ispitan.dgv1.Columns.Item("k5").SortMode = DataGridViewColumnSortMode.NotSortable

        ispitan.dgv1.Columns.Add("k6", "Сечение сваи, мм")
        ispitan.dgv1.Columns.Item("k6").SortMode = DataGridViewColumnSortMode.NotSortable

        ispitan.dgv1.Columns.Add("k7", "Скважина")
        ispitan.dgv1.Columns.Item("k7").SortMode = DataGridViewColumnSortMode.NotSortable

        ispitan.dgv1.Columns.Add("k8", "ИГЭ в основании сваи")
        ispitan.dgv1.Columns.Item("k8").SortMode = DataGridViewColumnSortMode.NotSortable

        ispitan.dgv1.Columns.Add("k9", "ИГЭ по длине сваи")
        ispitan.dgv1.Columns.Item("k9").SortMode = DataGridViewColumnSortMode.NotSortable

        ispitan.dgv1.Columns.Add("k10", "№ испытания на прижим")
        ispitan.dgv1.Columns.Item("k10").SortMode = DataGridViewColumnSortMode.NotSortable

        ispitan.dgv1.Columns.Add("k11", "№ испытания на выдергивание")
        ispitan.dgv1.Columns.Item("k11").SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub


    ''' <summary>
    ''' Rotates BugpCount points about (CenterX, CenterY) by AngleNaL degrees and writes them to
    ''' iparr(0) to iparr(BugpCount - 1). For each point it finds the polar angle from the axis
    ''' cases or from Atan per quadrant, adds the rotation, wraps the result into 0..2π, and
    ''' rebuilds the point from the distance delta. Example with BugpyFlag False, centre (100, 100),
    ''' point (100, 50) and AngleNaL = 90: the point is straight up, so ugol = 0. That becomes π/2,
    ''' delta = 50, and the result is (150, 100).
    ''' </summary>
    Sub ugol_povorot()
        Const pi As Double = Math.PI
        Dim jx2, jy2 As Integer
        Dim ugol As Single
        Dim delta As Integer
        Dim i As Short
        ' Points come from the rectangle corners when BugpFlag is False and from iparr itself
        ' otherwise, so repeated calls with BugpFlag True keep rotating the same points.
        For i = 1 To BugpCount
            If BugpFlag = False Then
                If i = 1 Then
                    jx2 = TrX1
                    jy2 = TrY2
                End If
                If i = 2 Then
                    jx2 = TrX2
                    jy2 = TrY2
                End If
                If i = 3 Then
                    jx2 = TrX2
                    jy2 = TrY1
                End If
                If i = 4 Then
                    jx2 = TrX1
                    jy2 = TrY1
                End If
            Else
                If i = 1 Then
                    jx2 = iparr(0).X
                    jy2 = iparr(0).Y
                End If
                If i = 2 Then
                    jx2 = iparr(1).X
                    jy2 = iparr(1).Y
                End If
                If i = 3 Then
                    jx2 = iparr(2).X
                    jy2 = iparr(2).Y
                End If
                If i = 4 Then
                    jx2 = iparr(3).X
                    jy2 = iparr(3).Y
                End If
            End If
            ' -1 marks the angle as not yet found; the axis cases give only 0, π/2, π or 3π/2.
            ugol = -1
            ' A point lying on the centre has no angle and is written back unchanged.
            If jx2 <> CenterX Or jy2 <> CenterY Then
                ' The angles of the +Y and -Y directions swap with BugpyFlag, while the ±X cases
                ' below are the same for both conventions.
                If BugpyFlag = False Then
                    If jx2 = CenterX And jy2 < CenterY Then
                        ugol = 0
                    End If
                    If jx2 = CenterX And jy2 > CenterY Then
                        ugol = pi
                    End If
                Else
                    If jx2 = CenterX And jy2 < CenterY Then
                        ugol = pi
                    End If
                    If jx2 = CenterX And jy2 > CenterY Then
                        ugol = 0
                    End If
                End If
                If jx2 > CenterX And jy2 = CenterY Then
                    ugol = pi / 2
                End If
                If jx2 < CenterX And jy2 = CenterY Then
                    ugol = 3 * pi / 2
                End If
                If ugol = -1 Then
                    If BugpyFlag = False Then
                        ' Each quadrant adds the Atan of an offset ratio to the quarter-turn where
                        ' that quadrant starts. For example, a point 30 to the right of and 40
                        ' above the centre gives Atan(30/40) ≈ 0.64 rad.
                        If jx2 < CenterX And jy2 < CenterY Then 'найти угол во 3 четверти
                            ugol = (3 * pi / 2 + Math.Atan((CenterY - jy2) / (CenterX - jx2)))
                        End If
                        If jx2 > CenterX And jy2 > CenterY Then 'найти угол в 1-ой четверти
                            ugol = (pi / 2 + Math.Atan((-CenterY + jy2) / (-CenterX + jx2)))
                        End If
                        If jx2 > CenterX And jy2 < CenterY Then 'найти угол во 2 четверти
                            ugol = (Math.Atan((-CenterX + jx2) / (CenterY - jy2)))
                        End If
                        If jx2 < CenterX And jy2 > CenterY Then 'найти угол в 4-ой четверти
                            ugol = (pi + Math.Atan((CenterX - jx2) / (-CenterY + jy2)))
                        End If
                    Else
                        If jx2 < CenterX And jy2 < CenterY Then 'найти угол в 1-ой четверти
                            ugol = (pi + Math.Atan((CenterX - jx2) / (CenterY - jy2)))
                        End If
                        If jx2 > CenterX And jy2 > CenterY Then 'найти угол во 3 четверти
                            ugol = (Math.Atan((-CenterX + jx2) / (-CenterY + jy2)))
                        End If
                        If jx2 > CenterX And jy2 < CenterY Then 'найти угол в 4-ой четверти
                            ugol = (pi / 2 + Math.Atan((CenterY - jy2) / (-CenterX + jx2)))
                        End If
                        If jx2 < CenterX And jy2 > CenterY Then 'найти угол во 2 четверти
                            ugol = (3 * pi / 2 + Math.Atan((-CenterY + jy2) / (CenterX - jx2)))
                        End If
                    End If
                End If
                ' After the rotation is added, the angle is brought back into range. Repeated
                ' subtraction removes several full turns, and a negative total gets one turn
                ' added. For example, 0.5 rad minus 90 degrees (1.571 rad) becomes 5.21 rad.
                ugol = ugol + AngleNaL / 180 * pi
                While ugol - 2 * pi > 0
                    ugol = ugol - 2 * pi
                End While
                If ugol < 0 Then
                    ugol = 2 * pi + ugol
                End If
                ' delta is the distance from the centre, rounded to an Integer on assignment; the
                ' new coordinates are rounded again when they are stored.
                delta = Math.Sqrt((CenterX - jx2) ^ 2 + (CenterY - jy2) ^ 2)
                ' Results landing exactly on an axis are placed directly, because the quadrant
                ' formulas below use strict comparisons and would not cover them.
                If ugol = pi / 2 Then
                    jx2 = CenterX + delta
                    jy2 = CenterY
                ElseIf ugol = 3 * pi / 2 Then
                    jx2 = CenterX - delta
                    jy2 = CenterY
                ElseIf BugpyFlag = False And ugol = 0 Then
                    jy2 = CenterY - delta
                    jx2 = CenterX
                ElseIf BugpyFlag = False And ugol = pi Then
                    jy2 = CenterY + delta
                    jx2 = CenterX
                ElseIf BugpyFlag = True And ugol = 0 Then
                    jy2 = CenterY + delta
                    jx2 = CenterX
                ElseIf BugpyFlag = True And ugol = pi Then
                    jy2 = CenterY - delta
                    jx2 = CenterX
                Else
                    'более точный расчет координат
                    If BugpyFlag = False Then
                        ' With BugpyFlag False, every block below reduces to x = CenterX +
                        ' delta·sin(ugol) and y = CenterY − delta·cos(ugol), written per quadrant
                        ' with positive offsets.
                        If ugol > 0 And ugol < pi / 2 Then
                            jx2 = CenterX + delta * Math.Sin(ugol)
                            jy2 = CenterY - delta * Math.Cos(ugol)
                        End If
                        ' For angles between π/2 and π both this block and the next run. They give
                        ' the same point, so the later assignment leaves the result unchanged.
                        If ugol > pi / 2 And ugol < pi Then
                            jx2 = CenterX + delta * Math.Cos(ugol - pi / 2)
                            jy2 = CenterY + delta * Math.Sin(ugol - pi / 2)
                        End If
                        If ugol > pi / 2 And ugol < 3 * pi / 2 Then
                            jx2 = CenterX - delta * Math.Sin(ugol - pi)
                            jy2 = CenterY + delta * Math.Cos(ugol - pi)
                        End If
                        If ugol > 3 * pi / 2 And ugol < 2 * pi Then
                            jx2 = CenterX - delta * Math.Cos(ugol - 3 * pi / 2)
                            jy2 = CenterY - delta * Math.Sin(ugol - 3 * pi / 2)
                        End If
                    Else
                        ' With BugpyFlag True the Y offsets flip sign, so every block reduces to x
                        ' = CenterX + delta·sin(ugol) and y = CenterY + delta·cos(ugol).
                        If ugol > 0 And ugol < pi / 2 Then
                            jx2 = CenterX + delta * Math.Sin(ugol)
                            jy2 = CenterY + delta * Math.Cos(ugol)
                        End If
                        If ugol > pi / 2 And ugol < pi Then
                            jx2 = CenterX + delta * Math.Cos(ugol - pi / 2)
                            jy2 = CenterY - delta * Math.Sin(ugol - pi / 2)
                        End If
                        If ugol > pi / 2 And ugol < 3 * pi / 2 Then
                            jx2 = CenterX - delta * Math.Sin(ugol - pi)
                            jy2 = CenterY - delta * Math.Cos(ugol - pi)
                        End If
                        If ugol > 3 * pi / 2 And ugol < 2 * pi Then
                            jx2 = CenterX - delta * Math.Cos(ugol - 3 * pi / 2)
                            jy2 = CenterY + delta * Math.Sin(ugol - 3 * pi / 2)
                        End If
                    End If
                End If
            End If
            ' Slot i - 1 keeps iparr in the same order as the corner list above.
            iparr(i - 1) = New Point(jx2, jy2)
        Next i

    End Sub
    ''' <summary>
    ''' Asks whether to retry a failed clipboard copy and reports the answer in k_bufer. Style 36
    ''' shows Yes/No buttons with a question icon. MsgBox returns 6 for Yes and 7 for No, which map
    ''' to k_bufer = 0 and k_bufer = 5.
    ''' </summary>
    Sub bufer()
        k_bufer = MsgBox("Сбой при копировании информации в буфер обмена. Повторить попытку копирования ?", 36, "Буфер обмена")
        If k_bufer = 7 Then
            k_bufer = 5
        Else
            k_bufer = 0
        End If
    End Sub

    ''' <summary>
    ''' Scans borehole grid rows 1 to Rows - 2, skipping row 0 and the last row. It sets fplans to
    ''' the largest column-1 value and fplans1 to the smallest column-1 value minus that row's
    ''' LskvTable sum divided by 1000. Example: a row with 150.5 in column 1, LskvTable(i, 1) = 2,
    ''' and 300 and 700 in columns 32 and 33 offers 150.5 − 1000/1000 = 149.5 to the minimum. With
    ''' fewer than three rows the loop does not run, and both fields keep their old values.
    ''' </summary>
    Sub make_plans()
        Dim isp, i, ikol As Short
        Dim si As Integer
        ' The grid is read by moving its current Row, so the caller's row is saved here and
        ' restored at the end; Col is left at 1.
        isp = BoreholeForm.BoreholeGrid.Row
        BoreholeForm.BoreholeGrid.Col = 1
        For i = 1 To BoreholeForm.BoreholeGrid.Rows - 2
            BoreholeForm.BoreholeGrid.Row = i
            ' Row 1 seeds fplans, and a few lines later fplans1, so values left over from an
            ' earlier call do not leak into the result.
            If i = 1 Then fplans = Val(BoreholeForm.BoreholeGrid.Text)
            If fplans < Val(BoreholeForm.BoreholeGrid.Text) Then fplans = Val(BoreholeForm.BoreholeGrid.Text)
            si = 0
            ' LskvTable(i, 1) gives the number of columns summed starting at column 32; a count of
            ' zero or less leaves si = 0.
            For ikol = 1 To LskvTable(i, 1)
                si = si + LskvTable(i, 31 + ikol)
            Next
            If i = 1 Then fplans1 = fplans - si / 1000
            If fplans1 > Val(BoreholeForm.BoreholeGrid.Text) - si / 1000 Then fplans1 = Val(BoreholeForm.BoreholeGrid.Text) - si / 1000
        Next
        If BoreholeForm.BoreholeGrid.Rows > 0 Then
            BoreholeForm.BoreholeGrid.Row = isp
        End If
    End Sub

    ''' <summary>
    ''' Copies MelvoNor.dll and MelvoNor.addin from sdir_ into a per-year folder under each Addins
    ''' directory found below %APPDATA%\Autodesk whose path contains "Revit". It then copies the dll
    ''' to stempdir_common. A blank or cancelled year ends silently, and years below 2019 are
    ''' refused.
    ''' </summary>
    Sub plaginrevit()
        Dim sp As String
        Dim svar As String
        Dim ss() As String
        Dim i As Short
        Dim i_nn As Short = 1
        svar = InputBox("Укажите год выпуска Revit, например 2019:", "Плагин для Revit")
        If svar = "" Then
            Exit Sub
        End If
        ' Val reads the leading number, so "2021" passes while text such as "abc" gives 0 and is
        ' refused.
        If Val(svar) < 2019 Then
            MsgBox("Плагин можно установить для программы Revit не ранее 2019 года выпуска.", 48, "Плагин для Revit")
            Exit Sub
        End If
        sp = CStr(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
        '%APPDATA%\Autodesk\Revit\Addins

        sp = sp + "\Autodesk"
        Try
            ' AllDirectories finds Addins folders at any depth. If %APPDATA%\Autodesk does not
            ' exist, GetDirectories throws and control lands in the Catch with the error message.
            ss = System.IO.Directory.GetDirectories(sp, "Addins", System.IO.SearchOption.AllDirectories)
            If ss Is Nothing OrElse ss.Length = 0 Then
                MsgBox("Не найдена папка Revit\Addins для установки плагина", 48, "Плагин для Revit")
                Exit Sub
            Else
                For i = 0 To ss.GetUpperBound(0)
                    If InStr(ss(i), "Revit") > 0 Then
                        ' Format(Val(svar), "0") turns input such as "2021.0" into "2021" for the
                        ' folder name. FileCopy needs that year folder to exist already; otherwise
                        ' it throws, the Catch reports the failure, and copies already made stay
                        ' in place.
                        FileCopy(sdir_ & "MelvoNor.dll", ss(i) & "\" & Format(Val(svar), "0") & "\MelvoNor.dll")
                        FileCopy(sdir_ & "MelvoNor.addin", ss(i) & "\" & Format(Val(svar), "0") & "\MelvoNor.addin")
                    End If
                Next
            End If
            MsgBox("Плагин успешно установлен.", 64, "Плагин для Revit")
            ' i_nn = 2 records that installation succeeded, so a failure of the extra copy into
            ' stempdir_common is swallowed without a second, contradictory message.
            i_nn = 2
            FileCopy(sdir_ & "MelvoNor.dll", stempdir_common & "MelvoNor.dll")
        Catch ex As Exception
            If i_nn = 1 Then MsgBox("Ошибка установки плагина.", 48, "Плагин для Revit")
        End Try
    End Sub

    ''' <summary>
    ''' Reports whether the current Windows identity belongs to the built-in Administrators role,
    ''' and returns False when no identity is available.
    ''' </summary>
    Public Function IsAdministrator() As Boolean
        Dim identity As System.Security.Principal.WindowsIdentity = System.Security.Principal.WindowsIdentity.GetCurrent()
        If identity Is Nothing Then
            IsAdministrator = False
            Exit Function
        End If
        Dim princ As System.Security.Principal.WindowsPrincipal = New System.Security.Principal.WindowsPrincipal(identity)
        IsAdministrator = princ.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)
    End Function

End Module
