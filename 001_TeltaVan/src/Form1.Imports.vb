Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting.BrickExporters
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors.Controls
Imports System.Net.Mail
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Repository

Imports System.Data.OleDb

Imports DevExpress.XtraPrinting.Control


Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

End Class
