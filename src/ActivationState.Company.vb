' The province and postcode checks that MainForm's Save runs on the company data.
Partial Module ActivationState

    ' The Italian province codes (sigle automobilistiche).
    Private ReadOnly ProvinceCodes As String() = {
        "AG", "AL", "AN", "AO", "AP", "AQ", "AR", "AT", "AV", "BA", "BG", "BI", "BL", "BN", "BO",
        "BR", "BS", "BT", "BZ", "CA", "CB", "CE", "CH", "CL", "CN", "CO", "CR", "CS", "CT", "CZ",
        "EN", "FC", "FE", "FG", "FI", "FM", "FR", "GE", "GO", "GR", "IM", "IS", "KR", "LC", "LE",
        "LI", "LO", "LT", "LU", "MB", "MC", "ME", "MI", "MN", "MO", "MS", "MT", "NA", "NO", "NU",
        "OR", "PA", "PC", "PD", "PE", "PG", "PI", "PN", "PO", "PR", "PT", "PU", "PV", "PZ", "RA",
        "RC", "RE", "RG", "RI", "RM", "RN", "RO", "SA", "SI", "SO", "SP", "SR", "SS", "SU", "SV",
        "TA", "TE", "TN", "TO", "TP", "TR", "TS", "TV", "UD", "VA", "VB", "VC", "VE", "VI", "VR",
        "VT", "VV"}

    ''' <summary>Whether the text is an Italian province code, in either case (e.g. "mi", "RM").</summary>
    Public Function IsProvinceCode(ByVal value As String) As Boolean
        If value Is Nothing Then Return False
        Return Array.IndexOf(ProvinceCodes, value.Trim().ToUpperInvariant()) >= 0
    End Function

    ''' <summary>Whether the text is an Italian postcode (CAP): exactly five digits.</summary>
    Public Function IsPostcode(ByVal value As String) As Boolean
        If value Is Nothing Then Return False
        Return System.Text.RegularExpressions.Regex.IsMatch(value.Trim(), "^[0-9]{5}$")
    End Function

End Module
