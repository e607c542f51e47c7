Partial Public NotInheritable Class AllocationForm
    Inherits Form

    Private Sub ValidateEntryDate(sender As Object, e As EventArgs) Handles InserimentoDal.ValueChanged

        If Not _isLoading Then
            AppContext.Istanza.config.ForzaRicalcolo = True

        End If
        '***GUARDO SE VIENE ENTRATO QUI PER UN EVENTO DIVERSO DALL'AZIONE DI INSERIMENTO
        If GridEditorForm.MainTable.Rows.Count > 0 AndAlso Not dtpDataTipoFatture.Text = GridEditorForm.MainTable.Rows(GridEditorForm.MainTable.Rows.Count - 1)("DATA") Then
            ' A date earlier than the last row's DATA is rejected and replaced with now.
            If tipoFatturaSL.Value < GridEditorForm.MainTable.Rows(GridEditorForm.MainTable.Rows.Count - 1)("DATA") Then
                MsgBox("Data non compatibile", MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
                tipoFatturaSL.Value = Now
                ' Keeps the recalculation flag set above, because the date was replaced with now.
                AppContext.Istanza.config.ForzaRicalcolo = Not _isLoading
            End If
        End If


    End Sub
End Class
