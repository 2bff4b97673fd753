' Declares the shared state of the Form1_ form as one part of a partial class: a tooltip, five
' common dialogs, and many private numeric, counter and text fields. Because the fields sit at
' class level, methods in any part of Form1_ share them, and values persist between calls for the
' life of the form instance. This part holds declarations only, so no value is set here. Option
' Strict Off lets this file's code rely on implicit narrowing conversions and late binding.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Form1_
	Inherits System.Windows.Forms.Form
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' These are public fields rather than properties, so code outside the form can reach them
	''' directly, and each holds Nothing until assigned.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public getfileOpen As System.Windows.Forms.OpenFileDialog
	Public getfileSave As System.Windows.Forms.SaveFileDialog
	Public getfileFont As System.Windows.Forms.FontDialog
	Public getfileColor As System.Windows.Forms.ColorDialog
	Public getfilePrint As System.Windows.Forms.PrintDialog
	Private Group3Max, Group1Max, Group3Alt, Group1Alt, Group2Alt, Group4Alt, Group2Max, Group4Max As String
	''' <summary>
	''' These fields are Single, but most numeric fields are Double, and under Option Strict Off a
	''' Double assigned here is narrowed without any compile error.
	''' </summary>
	Private fkitr1, fkim, fkin, fkitr2 As Single
	Private _qhCoeff03, _qhCoeff01, _qhCoeff02, _qhCoeff04 As Double
	Private _qhCoeff33, _qhCoeff31, _qhCoeff32, _qhCoeff34 As Double
	Private _cCoeff3, _cCoeff1, _cCoeff2, _cCoeff4 As Double
	Private _mu, _moment2SvRef, _moment1SlRef, _moment1SpRef, _moment2SnRef, _moment4Ref As Double
	Private _momentO, _dimension7, _dimension8 As Double
	''' <summary>
	''' Short holds only -32768 to 32767, which limits any count or code stored here.
	''' </summary>
	Private ierr As Short
	''' <summary>
	''' Several stems have plain, Ref and Tr forms, such as _x1, _x1Ref and _x1Tr, and each form is
	''' a separate field holding its own value.
	''' </summary>
	Private _beta22Ref, _x1Tr, _beta1Ref, _beta2, _beta1, _x2Ref, _x1, _x1Ref, _x2, _beta11, _beta22, _beta11Ref, _beta2Ref, _x3Tr, _rb3Temp, _yb2 As Double
	Private _p33qTr, _p44Ref, _p33Ref, _p4, _p33q, _rb3, _p33, _p4Ref, _p44, _rb33, _ya2, _p33Tr, _rb33Temp As Double
	Private _ec2, dfsar, derr, _er, _fsa, dertr As Double
	Private _ec1, dec2tr As Double
	Private _iterXxx As Short
	Private _factorK As Single
	''' <summary>
	''' Inside this class, an unqualified NewLine refers to this field, not to Environment.NewLine.
	''' </summary>
	Private NewLine, sdir1 As String
	Private _fu2, _fi22, _yyRef, _ee, _ti22, _ak As Double
	Private _x3Ref, _x3, _ya1 As Double
	Private _dimension3, _dimension1, _dimension0, _dimension2, _dimension4 As Double
	Private _yb1 As Double
	Private _x4, _x4Ref, _ti2, _po, _yy, _fi2 As Double
	Private _fu As Double
	Private _fu2Tr As Double
	Private _iter, ivos As Short
	Private _mlRef, _mrTr, _mr, _mrRef, _ml, _mlTr As Double
	Private _vb As Double
	Private dexc2, dexc As Double
	Private dexc2tr As Double
	Private _textF, Seismicity, _text90, StructureResponsibility, _textT10 As String
	Private _p3, _p2, _p1, _pRef, _p, _pTr As Double
	Private _p1Ref, _p2Ref, _p3Ref As Double
	Private dgmaxtr, _gmaxRef, dgmax As Double
	Private dgmin, dgminr, dgmintr As Double
	Private _yn As Double
	Private _moment1Sl, _q1Sl, _q1Sp, _moment1Sp, _yc As Double
	Private _moment2Sv, _q2Sv, _q2Sn, _moment2Sn As Double
	Private _moment3Sv, _q3Sv, _q3Sn, _moment3Sn As Double
	Private _q4, _moment4 As Double
	Private stext20, stext21 As String
	Private iresch, ikontr As Short
	Private _moment1SlTr, _q1SlTr, _q1SpTr, _moment1SpTr As Double
	Private _moment2SvTr, _q2SvTr, _q2SnTr, _moment2SnTr As Double
	Private _moment3SvTr, _q3SvTr, _q3SnTr, _moment3SnTr As Double
	Private _q4Tr, _moment4Tr As Double
	Private _iterM, _iterMz As Short
	''' <summary>
	''' These eleven Short fields all start at 0 until code assigns them.
	''' </summary>
	Private _rankCode10, _rankCode8, _rankCode6, _rankCode4, _rankCode2, _rankCode1, _rankCode3, _rankCode5, _rankCode7, _rankCode9, _rankCode11 As Short
	Private _rankText10 As String
End Class
