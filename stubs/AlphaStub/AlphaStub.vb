' Stand-in for the Alpha XML Web service: SQL Server 2000 with SQLXML 3.0's SOAP endpoint over the
' AlphaDist database and its GetTop10/25/50/100 procedures, which can't be had here. It answers the
' SOAP 1.1 requests of SqlXml3's proxies on localhost, selecting from products.txt beside it: one
' product a line, tab-separated SKU, category code, brand, model, description, net price, quantity.
' Usage: AlphaStub.exe [port] [--dataset] [--data FILE]
'   --dataset answers with a DataSet (SqlRowSet) in place of XML (SqlXml).
Module AlphaStub

    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const AlphaNs As String = "http://miralix.ws/SQLXML/Alpha"
    Private Const StreamNs As String = "http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream"
    Private Const MessageNs As String = "http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlMessage"
    Private ReadOnly Fields() As String = {"SKU", "Category", "Brand", "Model", "Description", "NetPrice", "Quantity"}

    Sub Main(ByVal args() As String)
        Dim intPort As Integer = 8731
        Dim blnDataSet As Boolean
        Dim strDataFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "products.txt")
        Dim I As Integer
        Do While I < args.Length
            If args(I) = "--dataset" Then
                blnDataSet = True
            ElseIf args(I) = "--data" Then
                I += 1
                strDataFile = args(I)
            Else
                intPort = CInt(args(I))
            End If
            I += 1
        Loop

        Dim lsnAlpha As New HttpListener
        lsnAlpha.Prefixes.Add("http://localhost:" & intPort & "/SQLXML/Alpha/")
        lsnAlpha.Start()
        Console.WriteLine("Alpha stand-in listening on http://localhost:" & intPort & "/SQLXML/Alpha")
        Do
            Answer(lsnAlpha.GetContext(), blnDataSet, strDataFile)
        Loop
    End Sub

    ''' <summary>
    ''' Runs one GetTopN request: the products whose category is one of Cat1 to Cat6, highest net
    ''' price first, at most N. A nil or XXXX category matches nothing.
    ''' </summary>
    Private Sub Answer(ByVal ctxRequest As HttpListenerContext, ByVal blnDataSet As Boolean, ByVal strDataFile As String)
        Dim docRequest As New XmlDocument
        docRequest.Load(ctxRequest.Request.InputStream)
        Dim nsmRequest As New XmlNamespaceManager(docRequest.NameTable)
        nsmRequest.AddNamespace("soap", SoapNs)
        Dim elmOperation As XmlElement = docRequest.SelectSingleNode("/soap:Envelope/soap:Body/*", nsmRequest)
        Dim intTop As Integer = CInt(elmOperation.LocalName.Substring("GetTop".Length))
        Dim colCats As New List(Of String)
        For Each elmCat As XmlElement In elmOperation.SelectNodes("*")
            colCats.Add(elmCat.InnerText)
        Next

        Dim colRows As New List(Of String())
        Dim strError As String = Nothing
        Try
            For Each strLine As String In File.ReadAllLines(strDataFile)
                Dim arrFields() As String = strLine.Split(ControlChars.Tab)
                If colCats.Contains(arrFields(1)) Then colRows.Add(arrFields)
            Next
        Catch ex As Exception
            strError = ex.Message
        End Try
        colRows.Sort(Function(a, b) Decimal.Parse(b(5), CultureInfo.InvariantCulture).CompareTo(Decimal.Parse(a(5), CultureInfo.InvariantCulture)))
        If colRows.Count > intTop Then colRows.RemoveRange(intTop, colRows.Count - intTop)

        ' Prefixes keep the Alpha namespace from being inherited by the rows, which are in none.
        Dim stmBody As New MemoryStream
        Dim xwrBody As XmlWriter = XmlWriter.Create(stmBody, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
        xwrBody.WriteStartElement("soap", "Envelope", SoapNs)
        xwrBody.WriteStartElement("soap", "Body", SoapNs)
        xwrBody.WriteStartElement("a", elmOperation.LocalName & "Response", AlphaNs)
        xwrBody.WriteStartElement("a", elmOperation.LocalName & "Result", AlphaNs)
        If strError IsNot Nothing Then
            xwrBody.WriteStartElement("s", "SqlMessage", StreamNs)
            xwrBody.WriteElementString("m", "Message", MessageNs, strError)
            xwrBody.WriteElementString("m", "Source", MessageNs, "AlphaStub")
            xwrBody.WriteEndElement()
        ElseIf blnDataSet Then
            Dim dsProds As New DataSet
            Dim dtProds As DataTable = dsProds.Tables.Add("Products")
            For Each strField As String In Fields
                dtProds.Columns.Add(strField)
            Next
            For Each arrFields As String() In colRows
                dtProds.Rows.Add(arrFields)
            Next
            xwrBody.WriteStartElement("s", "SqlRowSet", StreamNs)
            dsProds.WriteXmlSchema(xwrBody)
            dsProds.WriteXml(xwrBody, XmlWriteMode.DiffGram)
            xwrBody.WriteEndElement()
        Else
            xwrBody.WriteStartElement("s", "SqlXml", StreamNs)
            xwrBody.WriteStartElement("root")
            For Each arrFields As String() In colRows
                xwrBody.WriteStartElement("Product")
                For I As Integer = 0 To 6
                    xwrBody.WriteElementString(Fields(I), arrFields(I))
                Next
                xwrBody.WriteEndElement()
            Next
            xwrBody.WriteEndElement()
            xwrBody.WriteEndElement()
        End If
        xwrBody.WriteElementString("s", "SqlResultCode", StreamNs, If(strError Is Nothing, "0", "1"))
        xwrBody.WriteEndDocument()
        xwrBody.Close()

        ctxRequest.Response.ContentType = "text/xml; charset=utf-8"
        ctxRequest.Response.ContentLength64 = stmBody.Length
        ctxRequest.Response.OutputStream.Write(stmBody.ToArray(), 0, stmBody.Length)
        ctxRequest.Response.Close()
    End Sub

End Module
