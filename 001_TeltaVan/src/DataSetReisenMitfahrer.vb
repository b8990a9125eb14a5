' Class DataSetReisenMitfahrer: typed DataSet behind ReportAbrechnung, table ReisenMitfahrer with the columns the report binds.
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
