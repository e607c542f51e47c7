' Handles the third button's click on this entry form: it saves the entry row, then exports the
' grid editor's list table to XML at the current file path. If no path is set, it asks for one
' with a save dialog. It then applies the activation state and closes the form.
Partial Public NotInheritable Class DataEntryForm2
   Inherits System.Windows.Forms.Form

#Region " Eventi Controlli "

   Private Sub btnSalva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThirdButton.Click

      Me.SaveEntryRow()

      If MainForm2.CurrentFilePath <> String.Empty Then
         Call ActivationState.ExportToXml(AppContext.Forms.GridEditorForm.ListTable, MainForm2.CurrentFilePath)
      Else
         ' With no file path and an empty table, nothing is exported and no dialog appears, but
         ' the form still closes below.
         If AppContext.Forms.GridEditorForm.ListTable.Rows.Count > 0 Then
            Dim osd = New System.Windows.Forms.SaveFileDialog
            osd.InitialDirectory = StringDecoder.Decode(-413575971)
            osd.Filter = StringDecoder.Decode(-413575995)
            If osd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
               ' The chosen path becomes the current path, so later saves skip the dialog.
               MainForm2.CurrentFilePath = osd.FileName
               Call ActivationState.ExportToXml(AppContext.Forms.GridEditorForm.ListTable, MainForm2.CurrentFilePath)
               AppContext.Forms.GridEditorForm.FilePathLabel.Text = MainForm2.CurrentFilePath
            End If
         End If
      End If
      ' This and the next two lines run even when the dialog was cancelled.
      GridEditorForm.IsSaveEnabled = True
      Call ActivationState.ApplyActivationState(MainForm2.StatusText)
      Me.Close()

   End Sub

#End Region

End Class
