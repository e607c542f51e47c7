' Declares a SOAP service contract for WCF. A client or channel built on this interface turns each
' function call into one request message, identified by its Action URI, and reads the reply back
' as the return value. Arguments and results go through XmlSerializer, so the strings, booleans
' and DataTable objects cross the wire as XML. The interface holds no state and imposes no call
' order. Any sequencing between operations depends on the remote service.
Imports System.ServiceModel

Namespace QUAREVAN_WSCER_PN_BCK
    
    ''' <summary>
    ''' An endpoint element in the application configuration must name this ConfigurationName as its
    ''' contract. The namespace prefix keeps it apart from other interfaces that are also called
    ''' WSSoap. Renaming either side without the other breaks endpoint lookup at channel creation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://www.quarevan.it/", ConfigurationName:="QUAREVAN_WSCER_PN_BCK.WSSoap")>  _
    Public Interface WSSoap
        
        ''' <summary>
        ''' The Action string is sent as the SOAP action and must match what the service dispatches
        ''' on. ReplyAction "*" makes the client accept a reply whatever action it carries.
        ''' SupportFaults means SOAP faults are also read with XmlSerializer, so service errors
        ''' surface as fault exceptions rather than as deserialization errors.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/ID_server", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ID_server() As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/log_evento_client", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function log_evento_client(ByVal stringa_client As String, ByVal descrizione As String, ByVal notifica_evento As Boolean) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/Ping", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Ping(ByVal stringa_client As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/Login", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Login(ByVal stringa_client As String, ByVal dt_sessione As DataTable) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/Controllo_Versione", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Controllo_Versione(ByVal stringa_client As String, ByVal dt_sessione As DataTable) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/Registrazione", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Registrazione(ByVal stringa_client As String, ByVal dt_registrazione As DataTable) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/KPrezziario", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function KPrezziario(ByVal stringa_client As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/HK", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function HK(ByVal stringa_client As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/Gest_Login", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Gest_Login(ByVal stringa_client As String, ByVal dt_sessione As DataTable) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/Gest_log_evento_client", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Gest_log_evento_client(ByVal stringa_client As String, ByVal descrizione As String, ByVal notifica_evento As Boolean) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/Gest_reg_in_attesa", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Gest_reg_in_attesa(ByVal stringa_client As String, ByVal dt_sessione As DataTable) As DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/Gest_elenco_anagrafiche", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Gest_elenco_anagrafiche(ByVal stringa_client As String, ByVal dt_sessione As DataTable) As DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/Gest_salva_anagrafica", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Gest_salva_anagrafica(ByVal stringa_client As String, ByVal dt_sessione As DataTable) As DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/Gest_dati_anagrafica", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Gest_dati_anagrafica(ByVal stringa_client As String, ByVal dt_sessione As DataTable) As DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/Gest_salva_pagamento", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Gest_salva_pagamento(ByVal stringa_client As String, ByVal dt_sessione As DataTable) As DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/Gest_importa_pagamenti_paypal", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Gest_importa_pagamenti_paypal(ByVal stringa_client As String, ByVal dt_sessione As DataTable) As DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.quarevan.it/Gest_elenco_pagamenti", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Gest_elenco_pagamenti(ByVal stringa_client As String, ByVal dt_sessione As DataTable) As DataTable
        
    End Interface
    
End Namespace
