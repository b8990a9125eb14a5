' Designer-generated partial part of a DevExpress XtraForm that declares the form's toolbar
' buttons, dock controls, editors, checked list, memo, buttons and grid columns, plus a DataSet
' field. Dispose releases the components container before handing off to the base form, so every
' designer-owned component is released along with the form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Benutzer
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call (disposing True) and only
        ' when it was assigned, because it starts as Nothing; a finalizer call skips managed
        ' components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents on these Friend fields lets methods in the other partial parts attach to the
    ''' controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents Toolbar As DevExpress.XtraBars.Bar
    Friend WithEvents BarButton_Neu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Löschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Speichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents _Druckname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BenutzerJump As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BarButton_Schließen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CheckRKAntrag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents _x_reisender As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Owner As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents _x_owner As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents PanelControl7 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btn_check_all As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_check_none As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btn_setreisende As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_grid_all As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_grid_none As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkPermanent As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Dim at class level declares a private field that starts as Nothing until it is assigned.
    ''' </summary>
    Dim dsRechte As DataSet

End Class
