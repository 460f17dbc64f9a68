' Declares the designer half of the main window: the WithEvents control fields filled in by
' InitializeComponent, and a large set of private fields that the rest of the class shares as
' state between calls. That state includes Excel objects held as Object, an OleDb command and
' connection, a DataSet with several DataViews, a StreamWriter, and many string buffers. Building
' the form runs the field initializers first, then InitializeComponent. Disposal releases the
' designer's component container before handing off to the base Form.
Option Explicit On
Option Strict On

Imports Microsoft.Office.Interop
Imports System.IO
Imports System.IO.Path
Imports System.Runtime.InteropServices
Imports System.Deployment.Application
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Security.Permissions
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents, any Handles clause bound to them is reattached whenever a
    ''' field is assigned. Each field stays Nothing until InitializeComponent creates and assigns
    ''' the control.
    ''' </summary>
    Friend WithEvents txtTextFile As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblSupport As System.Windows.Forms.LinkLabel
    Friend WithEvents lblStatusConvertFile As System.Windows.Forms.Label
    Friend WithEvents lblStatusPrint As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPrintFormNo As System.Windows.Forms.Label
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblPrintPAN As System.Windows.Forms.Label
    Friend WithEvents lblPrintFinYear As System.Windows.Forms.Label
    Friend WithEvents lblPrintCompName As System.Windows.Forms.Label
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSamplePDF As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblReleaseNotes As System.Windows.Forms.LinkLabel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents rbPrintITRV As System.Windows.Forms.RadioButton
    Friend WithEvents rbPrintForms As System.Windows.Forms.RadioButton
    Friend WithEvents lblTotatLogCount As System.Windows.Forms.Label
    Friend WithEvents label67 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label

    ''' <summary>
    ''' With Option Strict On, late binding is not allowed. So any member call on this or objExcel
    ''' needs a cast to a concrete type, or a reflection-style call such as CallByName.
    ''' </summary>
    Private objWorkBook As Object
    Private strSheetname As String
    Private strYN As String
    Private strRows As String
    Private strColumns As String
    Private strFixedVar As String
    Private strStatus As String
    Private strstartRow As String
    Private strPrevSheet As String
    Private i As Integer
    Private j As Integer
    Private objExcel As Object
    Private mRowNo As String
    Private mColNo As String
    Private strDataType As String
    Private strMandatory As String
    Private MinVal As String
    Private MaxVal As String
    Private FractionDigit As String
    Private StrDvalue As String
    Private strError As String
    Private strExlValue As String
    Private strPatternid As String
    Private streNumId As String
    Private strOrderNo As String
    Private strSplitData() As String
    Private strParentName As String
    Private strElement As String
    Private strWrongPattern As String
    Private strErrMessage As String
    Private blnErrorFound As Boolean
    ''' <summary>
    ''' Field initializers like this one run on every construction, before the body of Sub New. This
    ''' command therefore already exists, with no connection set on it here, before any control is
    ''' created.
    ''' </summary>
    Private cmdITR As New System.Data.OleDb.OleDbCommand
    Private dtTempView As System.Data.DataView
    Private dvVariableSheet As System.Data.DataView
    Private dvSheetName As System.Data.DataView
    Private strRootElementId As String
    Private strRootElement As String
    Private strFileNamePrefix As String
    Private strFileName As String
    Private strTempFileName As String
    Private strNamespace As String
    Private strNamespaceToBeReplace As String
    Private strNamespaceToBeReplace1 As String
    Private strNamespaceToBeReplace2 As String
    Private strNamespaceReplace As String
    ''' <summary>
    ''' Unlike most of the string fields, this one and strITRDatabase are given a value at
    ''' construction instead of starting as Nothing.
    ''' </summary>
    Private strWSheetPwd As String = "@TrFfcs#"
    Private strPAN As String
    Private strFinYear As String
    Private strCompName As String
    Private strFilePath As String
    Private strNewExcelPath As String
    Private intMaxExpressionId As Integer
    Private srFile As System.IO.StreamWriter
    Private blnValidateXML As Boolean
    Private strITRDatabase As String = "ITR.dll"
    Private dsITR As System.Data.DataSet
    Private connITR As System.Data.OleDb.OleDbConnection
    Private strExcelSample3CA As String
    ''' <summary>
    ''' Const members are implicitly Shared and are substituted at compile time. Every form instance
    ''' therefore sees the same two values, and they cannot be changed at run time.
    ''' </summary>
    Private Const constIntFormulaRow As Integer = 2000
    Private Const constIntFormulaCol As Integer = 100
    Private strFormPrint As String
    Private strYearPrint As String
    Private dvComplexSheet As System.Data.DataView
    Private blnIsITRVActive As Boolean = False
    Private strSamplePDFITRV As String
    Private strSamplePDF As String
    Private strAY As String

    ''' <summary>
    ''' Controls must not be touched before this call returns, because the WithEvents fields are
    ''' still Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base Form's cleanup runs even if disposing the component
        ' container throws.
        Try
            ' components can be Nothing when the designer placed no non-visual components. When
            ' disposing is False, the call comes from finalization, and other managed objects are
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
