Namespace Global

    ''' <summary>
    ''' The reports' designer data set: one empty table for each data member the report forms
    ''' bind at design time. Each form's Load binds its own table at run time.
    ''' </summary>
    <System.ComponentModel.DesignerCategory("Code")>
    Partial Public Class ReportDataSet
        Inherits System.Data.DataSet

        Public Sub New()
            MyBase.New()
            DataSetName = "ReportDataSet"
            For Each name As String In New String() {"DataTable1", "tabella_errori", "Ica_DatiComputo_CategorieMerc", "data", "tbComputoCanalizzazioni", "ImmaginiCapitoli", "Prezziario", "dtCommessaIntestazione", "Storico", "Computo", "DtEP"}
                Tables.Add(name)
            Next
            Tables.Add(Prezziario.StringDecoder.Decode(-413594223))
        End Sub

    End Class

End Namespace
