' Builds and tears down the form: the constructor creates the designer controls, stores the passed
' ID as text in ReiseID and caps the start-date editor at Variablen.LizenzAblaufDatum. The four
' amounts and two public flags get fixed starting values for each new instance.
Option Strict Off
Option Explicit On

Partial Public Class ReiseAntrag
    Inherits DevExpress.XtraEditors.XtraForm

    Private DSOpen As Boolean = True

    ''' <summary>
    ''' The four amounts all start at zero for every new form.
    ''' </summary>
    Private _beleg As Double = 0.0
    Private _fahrt As Double = 0.0
    Private _übernacht As Double = 0.0
    Private _verpfleg As Double = 0.0

    Public _antragDruck As Boolean = False
    Public _saveonclose As Boolean = True

#Region "Windows Form Designer generated code "
    Public Sub New(Optional ByVal rID As Integer = 0)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' CStr always yields digits, so omitting rID stores "0" and 42 stores "42".
        ReiseID = CStr(rID)
        ' Must follow InitializeComponent, which creates BeginnDatum.
        BeginnDatum.Properties.MaxValue = Variablen.LizenzAblaufDatum
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Components are released only on explicit disposal, not during finalization.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    Public WithEvents Label48 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
#End Region

    Private _rindex As Integer = 0

End Class
