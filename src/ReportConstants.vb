' Constants of the report screens: the program names these constants but does not give their
' values. Each name is its own value (a column, parameter or message
' name), except where the code needs a value of a given kind (noted below).

''' <summary>Column, parameter and symbol names of the estimate print (ReportForm14).</summary>
Friend NotInheritable Class GLB

    Public Const SumQT As String = "SumQT"
    Public Const ItmsIT As String = "ItmsIT"
    Public Const ItmsQT As String = "ItmsQT"
    Public Const Material As String = "Material"
    Public Const Materiale As String = "Materiale"
    Public Const SumIT As String = "SumIT"
    Public Const TipoPrezzoItem As String = "TipoPrezzoItem"
    Public Const DataPrezzo As String = "DataPrezzo"
    Public Const PrezzLine As String = "PrezzLine"
    Public Const Prezz As String = "Prezz"
    Public Const ToBeComputed As String = "ToBeComputed"
    Public Const CodLIste As String = "CodLIste"
    Public Const UmLine As String = "UmLine"
    Public Const DescrizPrezz As String = "DescrizPrezz"
    Public Const Importo As String = "Importo"
    Public Const Quantita_Per_Misurazioni As String = "Quantita_Per_Misurazioni"
    Public Const Terzo As String = "Terzo"
    Public Const NumeroRiga As String = "NumeroRiga"
    Public Const NumOrd As String = "NumOrd"
    Public Const Terzo_Val As String = "Terzo_Val"
    Public Const Capitolettura2 As String = "Capitolettura2"
    Public Const Simbolo As String = "Simbolo"
    Public Const Euro As String = "Euro"
    Public Const Trattino As String = "Trattino"
    Public Const A As String = "A"
    Public Const RDStampa_Computo_Canal As String = "RDStampa_Computo_Canal"
    Public Const pLogo As String = "pLogo"
    Public Const rp_NumOff As String = "rp_NumOff"
    Public Const rp_Commessa As String = "rp_Commessa"
    Public Const rp_Fase As String = "rp_Fase"
    Public Const UserName As String = "UserName"
    Public Const DataI As String = "DataI"
    Public Const DataF As String = "DataF"
    Public Const AggOgg1 As String = "AggOgg1"
    Public Const AggOgg2 As String = "AggOgg2"
    Public Const ImportoTotale As String = "ImportoTotale"
    Public Const PercentualeUtile As String = "PercentualeUtile"
    ' Read by System.Type.GetType, so these are type names.
    Public Const TipoDoub As String = "System.Double"
    Public Const TipoDatetime As String = "System.DateTime"

End Class

''' <summary>Messages of the estimate print (ReportForm14).</summary>
Friend NotInheritable Class STR

    Public Const Errore As String = "Errore"

End Class

''' <summary>Grid column names read by the print view (ReportForm10).</summary>
Friend NotInheritable Class CYGridColumn

    Public Const CYNAME_TIPO As String = "CYNAME_TIPO"
    Public Const CYNAME_NUM_VOCE As String = "CYNAME_NUM_VOCE"
    Public Const CYNAME_CODICE As String = "CYNAME_CODICE"
    Public Const CYNAME_UNITAMISURA As String = "CYNAME_UNITAMISURA"
    Public Const CYNAME_QUANTITA As String = "CYNAME_QUANTITA"
    Public Const CYNAME_PREZZO As String = "CYNAME_PREZZO"
    Public Const CYNAME_NUMERO As String = "CYNAME_NUMERO"
    Public Const CYNAME_PROGRESSIVO As String = "CYNAME_PROGRESSIVO"
    Public Const CYNAME_IMMAGINE As String = "CYNAME_IMMAGINE"
    Public Const CYNAME_TESTO As String = "CYNAME_TESTO"
    Public Const CYNAME_DESCRIZIONE As String = "CYNAME_DESCRIZIONE"

End Class

''' <summary>Row types and the price column of the print view (ReportForm10). Row types are
''' compared with UCase(cell), so they are upper case.</summary>
Friend NotInheritable Class CYConstants

    Public Const ARTICLE As String = "ARTICLE"
    Public Const VOCE As String = "VOCE"
    Public Const LINEA As String = "LINEA"
    Public Const TEXT As String = "TEXT"
    Public Const COMPLEX_PRICE As String = "COMPLEX_PRICE"
    Public Const Prodotto As String = "PRODOTTO"
    Public Const COLUMN_PRICE As String = "COLUMN_PRICE"

End Class

''' <summary>Column names of the estimate grid read by ReportForm16 (String, so cells are
''' found by name).</summary>
Friend NotInheritable Class Tabella_Prezzi_ComputoMetrico_Colonne

    Public Const NumeroProgressivo As String = "NumeroProgressivo"
    Public Const TipoRiga As String = "TipoRiga"
    Public Const Categoria As String = "Categoria"
    Public Const PrezzoUnitarioSenzaSicurezza As String = "PrezzoUnitarioSenzaSicurezza"
    Public Const FormatoProgressivo As String = "FormatoProgressivo"
    Public Const ImmaginePrezzoSingolo As String = "ImmaginePrezzoSingolo"
    Public Const PrezzoUnitario As String = "PrezzoUnitario"
    Public Const DescrizionePrezzo As String = "DescrizionePrezzo"
    Public Const CodicePrezzo As String = "CodicePrezzo"

End Class

''' <summary>Messages of the report screens.</summary>
Friend NotInheritable Class Ml

    Public Const Frm_Report_RicercaInPreviewComputo As String = "Frm_Report_RicercaInPreviewComputo"

End Class

''' <summary>Message, separator and parameter names the report screens use unqualified.</summary>
Friend Module ReportNames

    ' The report error message (ReportForm8).
    Public Const ex_report As String = "ex_report"
    ' Joins the error text and the form name in the log (ReportForm13).
    Public Const Blicca1 As String = "Blicca1"
    ' Report parameter names (ReportForm16).
    Public Const ReportParameter_LogoPiccolo As String = "ReportParameter_LogoPiccolo"
    Public Const ReportParameter_Regione As String = "ReportParameter_Regione"

End Module

' ReportForm8: the field, data source, report and parameter names, used through ToString.
Friend Enum FieldCommessa
    Data
    Area
    Nome
    Descrizione
    Extra1
    Extra2
    Extra3
    IVA
    Riduzione
End Enum

Friend Enum FieldImportazione
    Codice
End Enum

Friend Enum FieldReportDataSource
    A
End Enum

Friend Enum FieldReportPath
    CommessaStampaIntestazione
End Enum

Friend Enum ReportParameterName
    LogoPath
End Enum
