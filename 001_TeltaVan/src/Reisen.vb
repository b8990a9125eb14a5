' Declares the form's state: a public integer ID, a data row, two flags, a grid view, copy flags
' and five report references; this part of the class holds no logic.
Imports DevExpress
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils



Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm
    Public ReiseID As Integer
    Dim ExistRow As DataRow
    Dim altAN As Boolean
    Dim altAG As Boolean
    Dim dv_ttb As GridDataView

    Friend bDoCopy As Boolean
    Friend bWasCopy As Boolean

#Region " Windows Form Designer generated code "

#End Region
    Public rptAbrechnung As ReportAbrechnung
    ''' <summary>
    ''' Typed as the base XtraReport, so any report class can be assigned here, unlike the three
    ''' specifically typed report fields.
    ''' </summary>
    Public rptLohnsteuerbericht As DevExpress.XtraReports.UI.XtraReport
    Public rptEinzeldarstellung As DevExpress.XtraReports.UI.XtraReport
    Public rptTätigkeitsbericht As ReportTätigkeitsbericht
    Public rptGesamtausdruck As ReportGesamtausdruck

    Private _status1 As String

End Class
