''' <summary>What the refund search page does, and the rules it rests on, against the started site.</summary>
Public Class RefundSearchTests
    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test gets its own hospital and its rows
    ''' stay apart from those of other tests.
    ''' </summary>
    Private ReadOnly hospital As String = NewHospital()
    ''' <summary>
    ''' A random ten-digit patient number, already at the stored padded length.
    ''' </summary>
    Private ReadOnly patient As String = NewNumber(10)
    ''' <summary>
    ''' Signs in to that hospital on construction, so each test starts with a session.
    ''' </summary>
    Private ReadOnly site As New Site(hospital)

    <Fact>
    Public Sub OpenPage_ShowsTheSearchForm()
        Dim html As String = site.Open()
        ' These checks compare exact markup and whitespace, so any change to the page's layout or
        ' indentation fails this test.
        Assert.StartsWith("<!DOCTYPE html>", html.TrimStart())
        Assert.Contains("<script src=""../LH/Js/CAS.js"" type=""text/javascript""></script>", html)
        Assert.Contains("""&Module="" + 'OP');", html)
        Assert.Contains("</head>" & vbLf & "<body class=""body"">" & vbLf & "    <form", html)
        Assert.Contains("<input name=""hidHeight"" id=""hidHeight"" type=""hidden"" />" & vbLf & "                     <div id=""UpdateProgess1""", html)
        Assert.Contains("                               <input name=""txtPatientID""", html)
        Assert.Contains(vbLf & "                                    Patient Name<input name=""txtPatientName""", html)
        Assert.Contains(vbLf & "                                    Refund #<input name=""txtRefund""", html)
        Assert.Contains(vbLf & "                                    Refund Date<input name=""txtRefdate""", html)
        Assert.Contains(vbLf & "                                    Advance #<input name=""txtAdvno""", html)
        Assert.Contains("maxlength=""6"" onkeypress=""return numOnly(event)"" />" & vbLf & "                                    <input name=""hdnpage""", html)
        Assert.Contains("Clear [Alt+C]</button>" & vbLf & vbLf & "            </div>", html)
    End Sub

    <Fact>
    Public Sub OpenPage_WithoutSignIn_GoesToSignInAndBack()
        Dim visitor As New Site()
        ' Without a session the page redirects. HttpClient follows the redirect, so RequestUri is
        ' the sign-in URL with the return path URL-encoded.
        Dim answer = visitor.Client.GetAsync(Site.PageUrl).Result
        Assert.Equal(Site.Address & "Login.aspx?ReturnUrl=%2fOP%2fRefundSearch.aspx%3fModule%3dOP", answer.RequestMessage.RequestUri.AbsoluteUri)
        ' Posting the hospital code to that URL signs in and follows the redirect back to the
        ' original page.
        answer = visitor.Post(answer.RequestMessage.RequestUri.AbsoluteUri, New Dictionary(Of String, String) From {{"HoCode", hospital}})
        Assert.Equal(Site.PageUrl, answer.RequestMessage.RequestUri.AbsoluteUri)
        Assert.Contains("id=""txtPatientID""", answer.Content.ReadAsStringAsync().Result)
    End Sub

    <Fact>
    Public Sub Search_ByPartOfTheName_ShowsTheRefund()
        ' The name contains < and > to check that the grid HTML-encodes it.
        AddRefund(hospital, patient, "John Smith <Jr>", "000007", "000003", #12/15/2026#, 123.4D)
        site.Open()
        ' 'hn sM' lies inside 'John Smith' only when case is ignored, so this shows the name match
        ' is a case-insensitive part match.
        site.Search(name:="hn sM")
        ' Cells in order: row number, date as dd/MM/yyyy, refund, advance, patient, title plus
        ' name, amount with two decimals (123.4 shows as 123.40), advance amount, and an empty
        ' status.
        Assert.Equal({"1", "15/12/2026", "000003", "000007", patient, "Mr. John Smith &lt;Jr&gt;", "123.40", "500", ""}, site.Rows().Single())
        Assert.Contains("dateload();", site.Scripts)
    End Sub

    <Fact>
    Public Sub Search_WarnsOfNoCriteriaAndOfNothingFound()
        site.Open()
        ' A search with every box empty is answered with a warning script.
        site.Search()
        Assert.Contains("ShowError('Warning','Please enter at least one criteria.')", site.Scripts)
        ' Refund 999999 was never added for this fresh hospital, so nothing matches and the grid
        ' is empty.
        site.Search(refund:="999999")
        Assert.Contains("ShowError('Warning','Could not find such refund.')", site.Scripts)
        Assert.Empty(site.Rows())
    End Sub

    <Fact>
    Public Sub Clear_EmptiesTheBoxesAndTheGrid()
        AddRefund(hospital, patient, "Ann Lee", "000001", "000001", #12/1/2026#, 10D)
        site.Open()
        ' Every criterion matches this one refund. '1' is padded to 000001 for both the refund
        ' number and the advance number.
        site.Search(patientId:=patient, name:="ann", refund:="1", refundDate:="01/12/2026", advance:="1")
        Assert.Single(site.Rows())
        site.Clear()
        Assert.Empty(site.Rows())
        ' After Clear every text box is empty again, and the script puts the focus back on the
        ' patient ID box.
        Assert.All({"txtPatientID", "txtPatientName", "txtRefund", "txtRefdate", "txtAdvno"}, Sub(box) Assert.Equal("", site.Box(box)))
        Assert.Contains("dateload();$('#txtPatientID').focus();", site.Scripts)
    End Sub

    <Fact>
    Public Sub Paging_ShowsTenRowsAPageAndContinuesTheNumbering()
        ' Twelve refunds, all on advance 000001, with refund numbers 000001 to 000012 on
        ' consecutive days, so the date order is also the number order.
        For i As Integer = 1 To 12
            AddRefund(hospital, patient, "Ann Lee", "000001", i.ToString("000000"), #12/1/2026#.AddDays(i), i)
        Next
        site.Open()
        site.Search(advance:="1")
        ' The grid shows ten rows on a page.
        Assert.Equal(10, site.Rows().Count)
        site.Page(2)
        ' Page 2 holds the last two rows, and the row number goes on from 11 instead of starting
        ' again at 1. The pairs are row number and refund number.
        Assert.Equal({"11", "000011", "12", "000012"}, site.Rows().SelectMany(Function(row) {row(0), row(2)}))
    End Sub

    <Fact>
    Public Sub NumbersAndPatientId_ArePaddedToTheirStoredForm()
        ' A six-digit ID that starts with 1 has no leading zeros of its own, so the padding shows,
        ' for example 123456 becoming 0000123456.
        Dim shortPatient As String = "1" & NewNumber(5)
        AddRefund(hospital, shortPatient.PadLeft(10, "0"c), "Ann Lee", "000042", "000017", #12/1/2026#, 10D)
        site.Open()
        ' After each search the box shows the padded stored value, read back from the returned
        ' panel.
        site.Search(refund:="17")
        Assert.Equal("000017", site.Box("txtRefund"))
        Assert.Single(site.Rows())
        site.Search(advance:="42")
        Assert.Equal("000042", site.Box("txtAdvno"))
        Assert.Single(site.Rows())
        site.Search(patientId:=shortPatient)
        Assert.Equal(shortPatient.PadLeft(10, "0"c), site.Box("txtPatientID"))
        Assert.Single(site.Rows())
    End Sub

    <Fact>
    Public Sub RefundDate_FindsThatDayOnly_AndAnImpossibleDateFindsNothing()
        AddRefund(hospital, patient, "Ann Lee", "000001", "000001", #12/15/2026#, 10D)
        AddRefund(hospital, patient, "Ann Lee", "000001", "000002", #12/16/2026#, 20D)
        site.Open()
        site.Search(refundDate:="16/12/2026")
        Assert.Equal("000002", site.Rows().Single()(2))
        ' 31 February does not exist. It matches nothing and gives the not-found warning, not a
        ' server error, which would throw in PostBack.
        site.Search(refundDate:="31/02/2026")
        Assert.Empty(site.Rows())
        Assert.Contains("ShowError('Warning','Could not find such refund.')", site.Scripts)
    End Sub

    <Fact>
    Public Sub Search_FindsTheSignedInHospitalsRefundsOnly()
        AddRefund(hospital, patient, "Ann Lee", "000001", "000001", #12/15/2026#, 10D)
        ' The same refund number in another hospital must not appear.
        AddRefund(NewHospital(), patient, "Ann Lee", "000001", "000001", #12/15/2026#, 10D)
        site.Open()
        site.Search(refund:="1")
        Assert.Single(site.Rows())
    End Sub

    <Fact>
    Public Sub Status_ShowsCancelledForACancelledRefundOnly()
        ' Cancel flags Y, N and NULL. Only Y shows as Cancelled in the ninth cell, and NULL reads
        ' as not cancelled.
        AddRefund(hospital, patient, "Ann Lee", "000001", "000001", #12/15/2026#, 10D, "Y")
        AddRefund(hospital, patient, "Ann Lee", "000001", "000002", #12/16/2026#, 10D, "N")
        AddRefund(hospital, patient, "Ann Lee", "000001", "000003", #12/17/2026#, 10D, Nothing)
        site.Open()
        site.Search(advance:="1")
        Assert.Equal({"Cancelled", "", ""}, site.Rows().Select(Function(row) row(8)))
    End Sub
End Class
