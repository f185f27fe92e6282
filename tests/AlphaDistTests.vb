<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What a user does with frmAlphaDist and the proxies, run against the stand-in in stubs/ on the
''' ports that App.config gives the two proxies (local 18731, remote 18732).
''' </summary>
Public Class AlphaDistTests
    Implements IDisposable

    Private Const LocalPort As Integer = 18731
    Private Const RemotePort As Integer = 18732
    Private ReadOnly AllCats() As String = {"AMPL", "DVCC", "DVDP", "RCVH", "SPKF", "TVRC"}
    Private colStandIns As New List(Of Process)
    Private colForms As New List(Of Form)

    Private Sub StartStandIn(ByVal strArgs As String)
        Dim psiStandIn As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AlphaStub.exe") & """ " & strArgs)
        psiStandIn.UseShellExecute = False
        ' Redirecting output is what lets the ReadLine below block until the HttpListener has
        ' started, so no request reaches the port before anything listens.
        psiStandIn.RedirectStandardOutput = True
        Dim prcStandIn As Process = Process.Start(psiStandIn)
        colStandIns.Add(prcStandIn)
        ' The stand-in prints one line once it listens.
        prcStandIn.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In colForms
            frm.Dispose()
        Next
        For Each prcStandIn As Process In colStandIns
            prcStandIn.Kill()
            prcStandIn.WaitForExit()
        Next
    End Sub

    Private Function NewForm() As frmAlphaDist
        Dim frm As New frmAlphaDist
        colForms.Add(frm)
        frm.Show()
        Return frm
    End Function

    ''' <summary>
    ''' Chooses Top N and the checked categories (1 to 6) as a user would, then clicks Retrieve Data.
    ''' </summary>
    Private Function Retrieve(ByVal intTop As Integer, ByVal blnRemote As Boolean, ByVal ParamArray arrCats() As Integer) As frmAlphaDist
        Dim frm As frmAlphaDist = NewForm()
        Dim arrBoxes() As CheckBox = {frm.chkCat1, frm.chkCat2, frm.chkCat3, frm.chkCat4, frm.chkCat5, frm.chkCat6}
        For I As Integer = 0 To 5
            arrBoxes(I).Checked = Array.IndexOf(arrCats, I + 1) >= 0
        Next
        CType(frm.grpTop.Controls("optTop" & intTop), RadioButton).Checked = True
        frm.chkRemote.Checked = blnRemote
        ' PerformClick raises Click on this thread, so the asserts that follow read whatever the
        ' handler left on the form.
        frm.cmdExecute.PerformClick()
        Return frm
    End Function

    Private Function Rows(ByVal frm As frmAlphaDist) As DataRowCollection
        Return CType(frm.dgProds.DataSource, DataTable).Rows
    End Function

    ''' <summary>
    ''' Top 10 of Amplifiers and DVD Players, as products.txt gives them: only those categories,
    ''' highest net price first, priced as $#,##0.00, with the caption and both times.
    ''' </summary>
    Private Sub AssertTop10AmplifiersAndDvd(ByVal frm As frmAlphaDist)
        Assert.Equal("Top 10 Consumer Electronic Products by Net Price", frm.dgProds.CaptionText)
        Assert.Equal(10, Rows(frm).Count)
        Assert.Equal("AMPL010", Rows(frm)(0)("SKU"))
        Assert.Equal("$2,155.00", Rows(frm)(0)("Net Price"))
        Assert.Equal("$1,576.50", Rows(frm)(1)("Net Price"))
        Assert.Equal("$720.00", Rows(frm)(9)("Net Price"))
        Dim decLast As Decimal = Decimal.MaxValue
        For Each rowProd As DataRow In Rows(frm)
            Assert.Contains(CStr(rowProd("Category")), {"AMPL", "DVDP"})
            ' Stripping "$" and "," turns "$1,576.50" into 1576.50. decLast starts at
            ' Decimal.MaxValue, so the first row always passes and each later row must not exceed
            ' the one before.
            Dim decPrice As Decimal = Decimal.Parse(CStr(rowProd("Net Price")).Replace("$", "").Replace(",", ""), Globalization.CultureInfo.InvariantCulture)
            Assert.True(decPrice <= decLast)
            decLast = decPrice
        Next
        ' Each time must be digits, a point and exactly three decimals, such as "0.125". Errors
        ' show "Err" instead, and an empty selection shows "N/A".
        Assert.Matches("^\d+\.\d{3}$", frm.txtConsume.Text)
        Assert.Matches("^\d+\.\d{3}$", frm.txtTotal.Text)
        Assert.False(frm.txtErrors.Visible)
    End Sub

    Private Sub AssertNoObject(ByVal frm As frmAlphaDist)
        Assert.Equal(0, Rows(frm).Count)
        Assert.True(frm.txtErrors.Visible)
        Assert.False(frm.txtHelp.Visible)
        Assert.Equal("Your selection did not return an object. " & ControlChars.CrLf & "Please select at least one category", frm.txtErrors.Text)
        Assert.Equal("N/A", frm.txtConsume.Text)
        Assert.Equal("N/A", frm.txtTotal.Text)
    End Sub

    <Fact>
    Public Sub StartShowsHelpWithTop10AmplifiersAndDvdPlayers()
        Dim frm As frmAlphaDist = NewForm()
        Assert.True(frm.Visible)
        Assert.StartsWith("This project is a Visual Basic .NET XML Web services client", frm.txtHelp.Text)
        Assert.True(frm.optTop10.Checked)
        ' The defaults are Top 10 with boxes 1 and 3 checked, which is the selection the retrieval
        ' tests pass explicitly.
        Assert.Equal({True, False, True, False, False, False}, {frm.chkCat1.Checked, frm.chkCat2.Checked, frm.chkCat3.Checked, frm.chkCat4.Checked, frm.chkCat5.Checked, frm.chkCat6.Checked})
    End Sub

    <Fact>
    Public Sub RetrieveDataFillsGridFromLocalService()
        StartStandIn(LocalPort)
        ' Boxes 1 and 3 are AMPL and DVDP in AllCats, the two codes every returned row is checked
        ' against.
        AssertTop10AmplifiersAndDvd(Retrieve(10, False, 1, 3))
    End Sub

    <Fact>
    Public Sub UseRemoteCallsRemoteServiceAtItsOwnAddress()
        StartStandIn(RemotePort)
        ' Only the remote port has a listener, so a pass shows the request went to the remote
        ' address.
        AssertTop10AmplifiersAndDvd(Retrieve(10, True, 1, 3))
    End Sub

    <Fact>
    Public Sub DataSetObjectsFillGridTheSameWay()
        StartStandIn(LocalPort & " --dataset")
        AssertTop10AmplifiersAndDvd(Retrieve(10, False, 1, 3))
    End Sub

    <Fact>
    Public Sub NoCategoryCheckedAsksForOne()
        StartStandIn(LocalPort)
        AssertNoObject(Retrieve(25, False))
    End Sub

    <Fact>
    Public Sub SqlMessageShowsItsMessageAndSource()
        StartStandIn(LocalPort & " --data missing-products.txt")
        ' Calling the proxy directly gives the exact message text. The form must show that text,
        ' then CrLf, then the source.
        Dim arrResult() As Object = New AlphaLocal.Alpha().GetTop10("AMPL", "XXXX", "DVDP", "XXXX", "XXXX", "XXXX")
        Assert.IsType(Of AlphaLocal.SqlMessage)(arrResult(0))
        Assert.NotEqual(0, arrResult(1))
        Dim frm As frmAlphaDist = Retrieve(10, False, 1, 3)
        Assert.Equal(0, Rows(frm).Count)
        Assert.True(frm.txtErrors.Visible)
        Assert.Equal(CType(arrResult(0), AlphaLocal.SqlMessage).Message & ControlChars.CrLf & "AlphaStub", frm.txtErrors.Text)
        Assert.Equal("Err", frm.txtConsume.Text)
        Assert.Equal("Err", frm.txtTotal.Text)
    End Sub

    <Fact>
    Public Sub AsynchronousCallsReturnTheBlockingResult()
        StartStandIn(LocalPort)
        Dim svcAlpha As New AlphaLocal.Alpha
        Dim iarCall As IAsyncResult = svcAlpha.BeginGetTop25("AMPL", "DVCC", "DVDP", "RCVH", "SPKF", "TVRC", Nothing, "state")
        Assert.Equal("state", iarCall.AsyncState)
        Dim arrAsync() As Object = svcAlpha.EndGetTop25(iarCall)
        Dim arrBlocking() As Object = svcAlpha.GetTop25("AMPL", "DVCC", "DVDP", "RCVH", "SPKF", "TVRC")
        ' All six codes select 60 products, so the SqlXml root keeps exactly 25 Product children
        ' after the cut.
        Assert.Equal(25, CType(arrAsync(0), XmlElement).ChildNodes.Count)
        Assert.Equal(CType(arrBlocking(0), XmlElement).OuterXml, CType(arrAsync(0), XmlElement).OuterXml)
        Assert.Equal(arrBlocking(1), arrAsync(1))
    End Sub

    <Fact>
    Public Sub EachCheckedBoxSendsItsOwnCodeAndUncheckedOnesMatchNothing()
        StartStandIn(LocalPort)
        For I As Integer = 1 To 6
            ' products.txt holds ten products of each category, so a box's code must fill all ten rows.
            Dim colRows As DataRowCollection = Rows(Retrieve(10, False, I))
            Assert.Equal(10, colRows.Count)
            For Each rowProd As DataRow In colRows
                Assert.Equal(AllCats(I - 1), rowProd("Category"))
            Next
        Next
    End Sub

    <Fact>
    Public Sub TopNCutsAtNAndShowsAllWhenFewer()
        StartStandIn(LocalPort)
        ' There are 60 products in all. Top 50 is cut to 50 by RemoveRange, and Top 100 is more
        ' than 60, so all 60 remain.
        Assert.Equal(50, Rows(Retrieve(50, False, 1, 2, 3, 4, 5, 6)).Count)
        Assert.Equal(60, Rows(Retrieve(100, False, 1, 2, 3, 4, 5, 6)).Count)
    End Sub

End Class
