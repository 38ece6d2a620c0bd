''' <summary>Typed DataSet of the form's catalogues: MUELLES, the docks read from catalogos\muelles.xml.</summary>
<DesignerCategory("Code")>
Public Class DS_Auxiliar
    Inherits DataSet

    Public ReadOnly MUELLES As DataTable = Tables.Add("MUELLES")

    Public Sub New()
        DataSetName = "DS_Auxiliar"
        For Each columna In {"MUELLE", "NOMBRE", "LONGITUD", "PROFUNDIDAD", "AREA", "EXCENTOATRAQUE", "EXCENTOCABOTAJE", "EXCENTOPUERTO", "EXCENTODESC", "OBS", "MUELLEREF", "STATUS", "TIPOMUELLE", "COORD", "INDICEMUELLE", "CBAJA"}
            MUELLES.Columns.Add(columna, GetType(String))
        Next
    End Sub

End Class
