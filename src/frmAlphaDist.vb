Public Class frmAlphaDist

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Define column headers for dataTable
        With dtProds
            ' Rows are filled by index 0 to 6, so this order must follow the field order of each
            ' product; the names must match the MappingName of the grid column styles.
            .Columns.Add("SKU", Type.GetType("System.String"))
            .Columns.Add("Category", Type.GetType("System.String"))
            .Columns.Add("Brand", Type.GetType("System.String"))
            .Columns.Add("Model", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))
            .Columns.Add("Net Price", Type.GetType("System.String"))
            .Columns.Add("Quan.", Type.GetType("System.String"))
        End With

        'Set data source to dataTable
        Me.dgProds.DataSource = dtProds

        'Constuct help text
        strHelp = "This project is a Visual Basic .NET XML Web services client, "
        strHelp &= "which demonstrates the SOAP-enabling features of SQLXML 3.0. "
        strHelp &= "The client retrieves data by invoking an Alpha Web service method: one of "
        strHelp &= "four 'GetTop###' Transact-SQL stored procedures of MiraLix Systems' AlphaDist "
        strHelp &= "SQL Server 2000 database." & ControlChars.CrLf & ControlChars.CrLf
        strHelp &= "The MiraLix Alpha XML Web service uses the XML Objects (default) or DataSet Objects option on the Soap [sic] Virtual Name Configuration page to return the specified rowset as a "
        strHelp &= "single element-centric XML document. A few lines of code extract the "
        strHelp &= "attribute values from an XmlTextReader object to populate a DataTable, "
        strHelp &= "which serves as the DataSource for the DataGrid." & ControlChars.CrLf & ControlChars.CrLf
        strHelp &= "Select the number of records and the product categories you want "
        strHelp &= "and click Retrieve Data to populate the DataGrid. The products are real, but the prices are fictitious."

        'Show help
        Me.txtHelp.Text = strHelp


    End Sub

#End Region


    Private strCat1 As String = "AMPL"
    Private strCat2 As String = "DVCC"
    Private strCat3 As String = "DVDP"
    Private strCat4 As String = "RCVH"
    Private strCat5 As String = "SPKF"
    Private strCat6 As String = "TVRC"
    Private strHelp As String
    ''' <summary>
    ''' The table name must stay Products to match the MappingName of the grid's table style.
    ''' </summary>
    Private dtProds As New DataTable("Products")

    Private Sub cmdExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExecute.Click

        Dim blnItems As Boolean

        'Declare object variables
        Dim srdReader As System.IO.StringReader
        Dim xtrReader As System.Xml.XmlTextReader

        'Declare other variables
        Dim X As Integer
        Dim Y As Integer
        Dim strTemp As String
        Dim strTotal As String
        Dim dsProds As DataSet
        Dim strMsg As String
        Dim xmlResult As System.Xml.XmlElement
        Dim rowProd As DataRow
        Dim arrEnabled() As Boolean
        Dim arrParams() As Object
        Dim strXML As String
        Dim dblConsume As Double
        Dim dblStart As Double
        Dim dblTotal As Double

        Dim objMsgLoc As AlphaLocal.SqlMessage
        Dim objMsgRem As AlphaRemote.SqlMessage
        Dim objSvcRem As New AlphaRemote.Alpha
        Dim objSvcLoc As New AlphaLocal.Alpha
        Dim objError As Object
        Dim objResult As New Object
        Dim objSvc As Object

        'Clean up controls
        txtErrors.Visible = False
        txtHelp.Visible = True
        txtConsume.Text = ""
        txtTotal.Text = ""
        ' Clear drops the rows from the last run but keeps the columns set up in New.
        dtProds.Clear()

        'Update category and message flags
        If chkCat1.Checked = True Then
            strCat1 = "AMPL"
        Else
            ' Unchecked categories pass XXXX in place of the code, so each method always gets six
            ' category arguments.
            strCat1 = "XXXX"
        End If
        If chkCat2.Checked = True Then
            strCat2 = "DVCC"
        Else
            strCat2 = "XXXX"
        End If
        If chkCat3.Checked = True Then
            strCat3 = "DVDP"
        Else
            strCat3 = "XXXX"
        End If
        If chkCat4.Checked = True Then
            strCat4 = "RCVH"
        Else
            strCat4 = "XXXX"
        End If
        If chkCat5.Checked = True Then
            strCat5 = "SPKF"
        Else
            strCat5 = "XXXX"
        End If
        If chkCat6.Checked = True Then
            strCat6 = "TVRC"
        Else
            strCat6 = "XXXX"
        End If

        'Set instance of objSvc to local or remote Web methods
        If chkRemote.Checked = True Then
            objSvc = objSvcRem
            objError = objMsgRem
        Else
            objSvc = objSvcLoc
            objError = objMsgLoc
        End If

        'Initialize time to invoke method

        dblStart = Microsoft.VisualBasic.Timer

        'Invoke method based on rowset size
        If optTop10.Checked = True Then
            ' The call is late bound through Object, so both proxies need these four methods with
            ' the same signature; the result is used as an array and walked below.
            objResult = objSvc.GetTop10(strCat1, strCat2, strCat3, strCat4, _
            strCat5, strCat6)
            strTotal = "Top 10 "
        ElseIf optTop25.Checked = True Then
            objResult = objSvc.GetTop25(strCat1, strCat2, strCat3, strCat4, _
            strCat5, strCat6)
            strTotal = "Top 25 "
        ElseIf optTop50.Checked = True Then
            objResult = objSvc.GetTop50(strCat1, strCat2, strCat3, strCat4, _
            strCat5, strCat6)
            strTotal = "Top 50 "
        ElseIf optTop100.Checked = True Then
            objResult = objSvc.GetTop100(strCat1, strCat2, strCat3, strCat4, _
            strCat5, strCat6)
            strTotal = "Top 100 "
        End If
        strTotal &= "Consumer Electronic Products by Net Price"
        dgProds.CaptionText = strTotal

        'Loop through elements of objResult
        For X = 0 To UBound(objResult)


            'Load Products dataTable from each element of objResult
            If (objResult(X).GetType().ToString() = "System.Xml.XmlElement") _
            Or (objResult(X).GetType().ToString() = "System.Data.DataSet") Then
                'Set elapsed time flag for initial run
                dblConsume = Microsoft.VisualBasic.Timer() - dblStart
                'Convert objResult to strXML
                If objResult(X).GetType.ToString = "System.Data.DataSet" Then
                    ' A DataSet result is turned into XML text so both result kinds go through the
                    ' same reader.
                    dsProds = objResult(X)
                    strXML = dsProds.GetXml()
                Else
                    xmlResult = objResult(X)
                    strXML = xmlResult.OuterXml


                End If
                'Set file and reader
                srdReader = New System.IO.StringReader(strXML)
                ' The loop below treats depth 2 as the first field of a product: seven
                ' ReadElementString calls then take that product's fields in order, so the element
                ' order must match the columns set up in New, with Net Price sixth.
                xtrReader = New System.Xml.XmlTextReader(srdReader)
                'Pass data to dataTable
                With xtrReader

                    'Get a text stream
                    Do While (xtrReader.Read())
                        'Process data at product level
                        If .Depth = 2 Then
                            'Add new row each time a product level is encountered
                            rowProd = dtProds.NewRow()
                            'Add values of attributes of each product
                            For Y = 0 To 6
                                'Get string from stream
                                strTemp = .ReadElementString
                                'Format price
                                If Y = 5 Then
                                    ' CDec parses with the current culture and throws on a
                                    ' non-numeric price. Example: 1234.5 becomes $1,234.50.
                                    strTemp = Format(CDec(strTemp), "$#,##0.00")
                                    ' Set only when a price is read, so it records that at least
                                    ' one product row was loaded.
                                    blnItems = True
                                End If
                                'Add string to row
                                rowProd.Item(Y) = strTemp
                            Next Y
                            'Add completed row
                            dtProds.Rows.Add(rowProd)
                        End If
                    Loop
                End With
                'Calculate total time to consume service and show results
                dblTotal = Microsoft.VisualBasic.Timer() - dblStart
                ' dblConsume is taken when the first usable result element is met, before parsing,
                ' and dblTotal after its rows are loaded. Timer counts seconds since midnight, so
                ' a run across midnight gives a negative figure. Example: 0.4567 shows as 0.457.
                txtConsume.Text = Format(dblConsume, "#0.000")
                txtTotal.Text = Format(dblTotal, "#0.000")

                'Check for error message
            ElseIf objResult(X).GetType().ToString() = "System.Int32" Then
                If objResult(X) <> 0 Then
                End If
            Else


                'Send error message to textBox
                txtHelp.Visible = False
                ' Any result element that is neither data nor an Int32 is reported here, and the
                ' loop goes on with the rest.
                txtErrors.Visible = True
                objError = objResult(X)
                If objError Is Nothing Then
                    strMsg = "Error with no message occurred. The stored " & _
                    "procedures might not be accessible."
                Else
                    strMsg = objError.Message + Microsoft.VisualBasic.ControlChars.Cr _
                    + Microsoft.VisualBasic.ControlChars.Lf
                    strMsg = strMsg + objError.Source

                End If
                txtErrors.Text = strMsg
                txtConsume.Text = "Err"
                txtTotal.Text = "Err"

            End If
        Next X

        'Check for no return
        If blnItems = False And objError Is Nothing Then
            ' Runs after the loop when no price was read and the service sent no error text.
            txtErrors.Text = "Your selection did not return an object. " & ControlChars.CrLf & _
            "Please select at least one category"
            txtHelp.Visible = False
            txtErrors.Visible = True
            txtConsume.Text = "N/A"
            txtTotal.Text = "N/A"
        End If

        'End of Sub
    End Sub

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New frmAlphaDist)
    End Sub


End Class
