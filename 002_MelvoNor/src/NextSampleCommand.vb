' Holds the shared state of a Revit external command that runs with manual transactions and manual
' regeneration, so it must open its own transactions before changing the model. The state covers
' unit-conversion constants, the application and document references, two form instances, and
' counters, coordinates, strings and rebar data kept as fields.
Option Explicit On
Imports Autodesk.Revit.Attributes
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.DB.Structure
Imports Autodesk.Revit.UI

<Transaction(TransactionMode.Manual)>
<Regeneration(RegenerationOption.Manual)>
<Journaling(JournalingMode.NoCommandData)>
Partial Public Class NextSampleCommand
    Implements IExternalCommand

    ''' <summary>
    ''' Equals 25.4 rounded to single precision, so one inch converts to 25.3999996 mm rather than
    ''' exactly 25.4.
    ''' </summary>
    Private Const _inch_to_mm As Double = 25.399999618530273
    ''' <summary>
    ''' Twelve times the inch constant: 12 × 25.399999618530273 = 304.7999954223633.
    ''' </summary>
    Private Const _foot_to_mm As Double = 304.7999954223633
    ''' <summary>
    ''' The foot-to-millimetre constant divided by 1000.
    ''' </summary>
    Private Const _foot_to_m As Double = 0.3047999954223633

    ''' <summary>
    ''' Starts as Nothing, so it must be assigned before any member reads it.
    ''' </summary>
    Private app As Autodesk.Revit.ApplicationServices.Application
    Private doc As Autodesk.Revit.DB.Document

    ''' <summary>
    ''' Both forms are created when the command object is constructed, before any method runs.
    ''' </summary>
    Private dllForm As New zast
    Private dllForm1 As New zast1
    Private sf As String
    Private s_zerkalo As String = ""
    Private ix As Integer
    Private iy As Integer
    Private iz As Integer
    Private il As Integer
    Private ib As Integer
    Private ih As Integer
    Private i_count As Integer
    Private ixbt As Integer
    Private iybt As Integer
    Private nug As Single
    Private ix1 As Integer
    Private iy1 As Integer
    Private iz1 As Integer
    Private ix2 As Integer
    Private iy2 As Integer
    Private iz2 As Integer
    Private ix3 As Integer
    Private iy3 As Integer
    Private iz3 As Integer
    Private izh As Integer
    Private dxgr As Integer
    Private dygr As Integer
    Private id As Short
    Private skod As String = ""
    Private skod1 As String = ""
    Private srsm As String = ""
    Private srsm1 As String = ""
    Private stempdir As String = ""

    Private level1 As Level
    Private level_count As Integer
    Private delev As Double
    Private delev1 As Short = 0

    Private dxgipro As Double
    Private dygipro As Double

    Private imarka As Short = 0

    Private lsvai As Integer

    Private rShape1 As RebarShape
    Private objId As ElementId
    Private vb_f As Single
    Private vb_podg As Single
    Private vb_podb As Single
    Private vb_sv As Single
    Private vb_podl As Single
    Private ikol As Integer
    Private ikol1 As Integer
    Private p_zerkalo As Plane
    Private c_zerkalo As XYZ

    Private stip As String

    ''' <summary>
    ''' Nothing until an array is assigned, so indexing it before then fails.
    ''' </summary>
    Private sfiles1 As String()
    Private s_six As String

End Class
