Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlTypes


Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars

Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows
Imports System.Windows.Forms
Imports System.Windows.Forms.DialogResult

Imports C1.C1Zip

Imports DravoTec.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class dxfrmRollingCount
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, never from the
        ' finalizer, where they may already be finalized. The null check covers a form whose
        ' designer code created no component container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so the form's window handle and child controls are
        ' freed even when there is no component container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Private Variables"

    'These variables are for shot data
    Friend strUWI As String
    Friend strShotDateTime As String
    Friend strPressure As String
    Friend strNotes As String

    'These variables are common for all shot processing
    Friend SignalTrace As modViewSignals.structAcousticSignal
    Friend ShotSampleRate As Single

    ''' <summary>
    ''' Declared without bounds, this array is Nothing until it is sized with ReDim or assigned.
    ''' Reading its length before then throws.
    ''' </summary>
    Private SpacingsArray() As modRollingCalliperCount.SpacingsArrayStructure
    Private SpacingsData As DataTable

    ''' <summary>
    ''' Visual Basic ignores case, so inside this class an unqualified GridView resolves to this
    ''' field rather than the DevExpress type. References to the type must stay fully qualified, as
    ''' they are here.
    ''' </summary>
    Private gridView As DevExpress.XtraGrid.Views.Grid.GridView

    'These variables are for printing the strip chart
    Private m_chart As DravoTec.WinForms.Chart
    Private m_firstPage As Boolean
    Private m_col As Integer
    Private m_row As Integer
    Private m_colCount As Integer
    Private m_rowCount As Integer
    Private m_pageWidth As Integer
    Private m_pageHeight As Integer
    Private m_Document As PrintDocument

#End Region
End Class
