' Defines a WCF SOAP contract that callers use to reach a remote service, with one interface
' function per operation. Each call is sent under its Action URI, and the reply is mapped back to
' the declared return type. Parameters and results pass through XmlSerializer, so DataTable
' arguments travel as XML that carries their schema and rows. The interface has no fields and no
' shared state, and it places no order on calls. Whether one operation must follow another is
' decided by the service.
Imports System.ServiceModel

Namespace QUAREVAN_WSCER_PN_PRI
    
    ''' <summary>
    ''' The ConfigurationName, including its namespace prefix, is what client endpoint configuration
    ''' refers to. It must stay in step with the config file, or creating a client for this contract
    ''' fails to find a matching endpoint.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://www.quarevan.it/", ConfigurationName:="QUAREVAN_WSCER_PN_PRI.WSSoap")>  _
    Public Interface WSSoap
        
        ''' <summary>
        ''' Each OperationContract pairs the function with the action header the service expects.
        ''' The wildcard ReplyAction skips checking the action of the response. XmlSerializerFormat
        ''' with SupportFaults applies XmlSerializer to fault details as well as normal replies.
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
