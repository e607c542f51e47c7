' The names under which the print panel (MainMenuForm), its options dialog and its views are
' reached. Each returns the default instance of the form it means so that every
' name of a form is the same window. Where a view is told only by what its Load reads, the comment
' says (weak).
Namespace My

    Partial Friend Module MyProject

        Partial Friend NotInheritable Class MyForms

            ''' <summary>
            ''' "Anteprima Prezzario" (MainForm2 ShowReportView/ShowSummaryView, MenuItem10 and Button01):
            ''' the print panel. Nothing else opens MainMenuForm, MainForm2 closes it together with
            ''' GridEditorForm, and its Load reads GridEditorForm, which the opener requires to be open.
            ''' </summary>
            Public ReadOnly Property ReportViewForm As Global.Prezziario.MainMenuForm
                Get
                    Return MainMenuForm
                End Get
            End Property

            ''' <summary>
            ''' The preview of MainForm2 ShowPreviewWindow/ShowPreview (needs an open GridEditorForm):
            ''' ReportForm2 ("Elenco Prezzi") prints the open editor's PriceTable with the editor's own
            ''' filter boxes and reads nothing of the options dialog, so it is opened directly.
            ''' </summary>
            Public ReadOnly Property PreviewForm As Global.Prezziario.ReportForm2
                Get
                    Return ReportForm2
                End Get
            End Property

            ''' <summary>
            ''' The options dialog of the print panel (MainMenuForm ×228, MainForm2.7:371,
            ''' ReportForm6 GetOptionsForm). EntryEditForm plays that role: its Load reads the
            ''' panel's shared fields (_currentTitle, _spareTextC-F), its Next shows
            ''' Registry().MainMenuForm()._childForm (the owner the panel passes to Show), the views
            ''' read its boxes and hide it, and the reports read the column ("x.N") and dates from
            ''' YearComboBox/ChildComboBox/ParentComboBox, which the panel fills as
            ''' ColumnCombo/FromDateCombo/ToDateCombo.
            ''' </summary>
            Public ReadOnly Property OptionsForm As Global.Prezziario.EntryEditForm
                Get
                    Return EntryEditForm
                End Get
            End Property

            ''' <summary>
            ''' OpenOrganization shows AltOptionsForm and then sets the panels of OptionsForm, as
            ''' its sibling handlers do: the same dialog.
            ''' </summary>
            Public ReadOnly Property AltOptionsForm As Global.Prezziario.EntryEditForm
                Get
                    Return EntryEditForm
                End Get
            End Property

            ''' <summary>
            ''' MainMenuForm Load reads ListForm.ItemsGrid: GridEditorForm's item grid.
            ''' </summary>
            Public ReadOnly Property ListForm As Global.Prezziario.GridEditorForm
                Get
                    Return GridEditorForm
                End Get
            End Property

            ''' <summary>
            ''' A data form, not a report: ReportForm11 reads EstimateForm.ItemsGrid
            ''' (GridEditorForm's grid), and MainMenuForm enables the estimate button on
            ''' ListForm.ItemsGrid rows.
            ''' </summary>
            Public ReadOnly Property EstimateForm As Global.Prezziario.GridEditorForm
                Get
                    Return GridEditorForm
                End Get
            End Property

            ''' <summary>
            ''' "Elenco Elementi": ReportForm13 ("StampeElenchi") prints the article list and reads
            ''' the dialog's title and notes (weak).
            ''' </summary>
            Public ReadOnly Property ElementListForm As Global.Prezziario.ReportForm13
                Get
                    Return ReportForm13
                End Get
            End Property

            ''' <summary>
            ''' ReportForm ("OfflineUnitaMisure") prints the items grouped by sector and category
            ''' and reads the dialog's title and notes (weak).
            ''' </summary>
            Public ReadOnly Property ElementOrganizationForm As Global.Prezziario.ReportForm
                Get
                    Return ReportForm
                End Get
            End Property

            ''' <summary>
            ''' ReportForm10 ("Visualizza Stampa") prints the price list's item grid and reads the
            ''' dialog's title and notes (weak).
            ''' </summary>
            Public ReadOnly Property NewSimpleElementForm As Global.Prezziario.ReportForm10
                Get
                    Return ReportForm10
                End Get
            End Property

            ''' <summary>
            ''' ReportForm15 ("frmPreviewCapitoli") prints the estimate grid by chapter and reads
            ''' the dialog's title and notes (weak).
            ''' </summary>
            Public ReadOnly Property NewCompoundElementForm As Global.Prezziario.ReportForm15
                Get
                    Return ReportForm15
                End Get
            End Property

            ''' <summary>
            ''' ReportForm4 prints the variant coefficients and reads the dialog's title and notes
            ''' (weak).
            ''' </summary>
            Public ReadOnly Property CoefficientsForm As Global.Prezziario.ReportForm4
                Get
                    Return ReportForm4
                End Get
            End Property

            ''' <summary>
            ''' DataReportForm prints RapAnalisi (price analysis) and reads the dialog's title,
            ''' notes and description (weak).
            ''' </summary>
            Public ReadOnly Property PriceAnalysisForm As Global.Prezziario.DataReportForm
                Get
                    Return DataReportForm
                End Get
            End Property

            ''' <summary>
            ''' The accounting view fills the From/To dates from MainTable column -413593620;
            ''' ReportForm3 (SAL) filters MainTable on that column between the dialog's
            ''' ChildComboBox and ParentComboBox dates (moderate).
            ''' </summary>
            Public ReadOnly Property AccountingForm As Global.Prezziario.ReportForm3
                Get
                    Return ReportForm3
                End Get
            End Property

            ''' <summary>
            ''' The other view with a date range; ReportForm14 is the other report that reads
            ''' ChildComboBox/ParentComboBox (moderate).
            ''' </summary>
            Public ReadOnly Property AuthorizedListForm As Global.Prezziario.ReportForm14
                Get
                    Return ReportForm14
                End Get
            End Property

            ''' <summary>
            ''' A column ("x.N") view; ReportViewerForm2 prints the estimate (computo) of the
            ''' chapter picked in YearComboBox (weak).
            ''' </summary>
            Public ReadOnly Property PrintEstimatesForm As Global.Prezziario.ReportViewerForm2
                Get
                    Return ReportViewerForm2
                End Get
            End Property

            ''' <summary>
            ''' A column ("x.N") view; ReportViewerForm5 reads the column from YearComboBox (weak).
            ''' </summary>
            Public ReadOnly Property LinkedForm As Global.Prezziario.ReportViewerForm5
                Get
                    Return ReportViewerForm5
                End Get
            End Property

            ''' <summary>
            ''' A column ("x.N") view; ReportViewerForm4 ("ReportElencoPrezzi") prints the price
            ''' list of the column picked in YearComboBox (weak).
            ''' </summary>
            Public ReadOnly Property PrintPriceListForm As Global.Prezziario.ReportViewerForm4
                Get
                    Return ReportViewerForm4
                End Get
            End Property

            ''' <summary>
            ''' Shown through AltOptionsForm when MainForm2.MainTable (the header rows) has rows;
            ''' ReportForm8 prints the header ("CommessaStampaIntestazione") and reads nothing of
            ''' the dialog (weak).
            ''' </summary>
            Public ReadOnly Property OrganizationForm As Global.Prezziario.ReportForm8
                Get
                    Return ReportForm8
                End Get
            End Property

            ''' <summary>
            ''' Needs ArchiveTable rows; ReportForm12 ("Riepilogo Autocertificazione") prints
            ''' ArchiveTable with its safety amounts (weak).
            ''' </summary>
            Public ReadOnly Property FirstSafetyForm As Global.Prezziario.ReportForm12
                Get
                    Return ReportForm12
                End Get
            End Property

            ''' <summary>
            ''' Needs ArchiveTable rows; ReportViewerForm3 prints ArchiveTable (weak).
            ''' </summary>
            Public ReadOnly Property SecondSafetyForm As Global.Prezziario.ReportViewerForm3
                Get
                    Return ReportViewerForm3
                End Get
            End Property

            ''' <summary>
            ''' Enabled while the editor prints (IsPrinting); ReportForm5 ("Prezziario") prints
            ''' PriceListForm.PriceGrid and reads the dialog's title and notes (weak).
            ''' </summary>
            Public ReadOnly Property EditPriceListForm As Global.Prezziario.ReportForm5
                Get
                    Return ReportForm5
                End Get
            End Property

            ''' <summary>
            ''' MainForm2.6 ShowSelectionDialog, needs ArchiveTable rows; ReportForm7 prints
            ''' ArchiveTable (weak).
            ''' </summary>
            Public ReadOnly Property FirstReportForm As Global.Prezziario.ReportForm7
                Get
                    Return ReportForm7
                End Get
            End Property

            ''' <summary>
            ''' MainForm2.6 ShowSelectionDialog, needs ArchiveTable rows; SummaryReportForm prints
            ''' ArchiveTable (weak).
            ''' </summary>
            Public ReadOnly Property SecondReportForm As Global.Prezziario.SummaryReportForm
                Get
                    Return SummaryReportForm
                End Get
            End Property

        End Class

    End Module

End Namespace
