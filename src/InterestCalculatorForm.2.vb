Imports System.Xml

Partial Public NotInheritable Class InterestCalculatorForm

    Partial Public NotInheritable Class CalculationTable

        ''' <summary>
        ''' Adds one price period from an Elemento node. Each of the first seven columns is read
        ''' from the child element (or attribute) that carries the column's name in XML form, the
        ''' way a DataTable writes it ("Codice Sorgente" as Codice_x0020_Sorgente). A value the
        ''' node lacks stays empty; the date texts are read with the current culture.
        ''' </summary>
        Public Sub Aggiungi(ByVal nodo As XmlNode)
            Dim riga As DataRow = Table.NewRow()
            For Each colonna As String In New String() {"TIPO", "Codice Sorgente", "Data Inizio", "Data Fine", "Base Mesi", "Base Falda PRG", "Base Falda Relativi"}
                Dim nome As String = XmlConvert.EncodeName(colonna)
                Dim valore As XmlNode = nodo.SelectSingleNode(nome)
                If valore Is Nothing AndAlso nodo.Attributes IsNot Nothing Then valore = nodo.Attributes(nome)
                If valore IsNot Nothing AndAlso valore.InnerText <> String.Empty Then riga(colonna) = valore.InnerText
            Next
            Table.Rows.Add(riga)
        End Sub

        ''' <summary>
        ''' The "Chiudi" button's job: it closes the window that shows this table. The program does
        ''' not say where the periods are handed on.
        ''' </summary>
        Public Sub Trasferisci()
            For Each finestra As InterestCalculatorForm In Application.OpenForms.OfType(Of InterestCalculatorForm)().ToList()
                If finestra.Data Is Me Then finestra.Close()
            Next
        End Sub

    End Class

End Class
