' Klasse DataSetReisenMitfahrer: typisiertes DataSet von ReportAbrechnung, Tabelle ReisenMitfahrer mit den gebundenen Spalten
Public Class DataSetReisenMitfahrer
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        DataSetName = "DataSetReisenMitfahrer"
        Dim t As DataTable = Tables.Add("ReisenMitfahrer")
        t.Columns.Add("Namen", GetType(String))
        t.Columns.Add("AnzahlMitfahrer", GetType(Integer))
        t.Columns.Add("AnzahlKM", GetType(Integer))
    End Sub

End Class
