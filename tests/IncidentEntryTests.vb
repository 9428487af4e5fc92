Imports Xunit

''' <summary>The report-entry jobs: type picker, incident types, save, New, person lookup, next number.</summary>
Public Class IncidentEntryTests

    ''' <summary>
    ''' Pairs names with values: (a, 1, b, 2) gives a=1 and b=2. An odd count throws on the last
    ''' pairs(i + 1), a name given twice keeps its later value, and a Nothing value is kept, which
    ''' Postback reads as removing that field.
    ''' </summary>
    Friend Shared Function Changes(ParamArray pairs As String()) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            result(pairs(i)) = pairs(i + 1)
        Next
        Return result
    End Function

    ''' <summary>Adds the type Code (of category C01 or another) to the form's list.</summary>
    Friend Shared Sub AddType(ByVal client As PageClient, ByVal CategoryCode As String, ByVal Category As String, ByVal Code As String, ByVal Name As String)
        ' The picked category and type go in through the form's hidden fields, and the click on
        ' btnIncidentType adds them to the type list.
        client.Postback("btnIncidentType", Changes("hdnCategoryCode", CategoryCode, "txtIncidentCategory", Category, "hdnTypeCode", Code, "txtIncidentType", Name))
    End Sub

    ''' <summary>A signed-in client whose form holds a new report for patient PT1001 with type T01, saved.</summary>
    Friend Shared Function SavedReport(Optional ByVal UserCode As String = "NURSE1") As PageClient
        Dim client As PageClient = PageClient.SignedIn(UserCode)
        AddType(client, "C01", "Patient Care", "T01", "Patient fall")
        ' Patient PT1001 ticked as the person involved, a type and a description, so none of the
        ' save checks tested below is broken.
        client.Postback("btnIncidentRpt", Changes("chkIncdPatient", "on", "txtPatNo", "PT1001", "txtPtname", "Thomas Mathew", "txtIncdDesc", "Fell near the bed"))
        Assert.Contains("Data Saved", client.Messages())
        Return client
    End Function

    Private Shared Function TypeRows(ByVal client As PageClient) As List(Of String)
        ' Type codes of the shown rows, in page order.
        Return client.Rows("RptIncidentType", "hdnTypeCode")
    End Function

    <Fact>
    Public Sub TypePickerShowsCategoriesAndTheirTypesWithTheSelectedOnes()
        Dim client As PageClient = PageClient.SignedIn()
        ' The picker answers HTML: with SelLst T01,T06 it draws 4 category buttons and names both
        ' selected types.
        Dim categories As String = CStr(client.PageMethod("LoadIncidentType", New With {.paramData = New With {.SelLst = "T01,T06"}}))
        Assert.Equal(4, Text.RegularExpressions.Regex.Matches(categories, "class='btnIncType IncType'").Count)
        Assert.Contains(">Patient fall</div>", categories)
        Assert.Contains(">Wrong dose</div>", categories)
        ' Category code c01 in lower case still finds the four types of C01; only T01, the one in
        ' SelLst, comes back checked.
        Dim types As String = CStr(client.PageMethod("LoadIncident", New With {.paramData = New With {.IncType = "c01", .SelLst = "T01"}}))
        Assert.Equal(4, Text.RegularExpressions.Regex.Matches(types, "type='checkbox'").Count)
        Assert.Contains("data-slno='T01' data-text='Patient fall' checked", types)
        Assert.DoesNotContain("data-slno='T02' data-text='Pressure ulcer' checked", types)
    End Sub

    <Fact>
    Public Sub TypesAreAddedOnceAndRemoved()
        Dim client As PageClient = PageClient.SignedIn()
        AddType(client, "C01", "Patient Care", "T01", "Patient fall")
        AddType(client, "C02", "Medication", "T06", "Wrong dose")
        Assert.Equal({"T01", "T06"}, TypeRows(client))
        ' Adding T01 a second time is refused with a message and leaves the two rows as they were.
        AddType(client, "C01", "Patient Care", "T01", "Patient fall")
        Assert.Contains("Incident Type Already Selected", client.Messages())
        Assert.Equal({"T01", "T06"}, TypeRows(client))
        ' A blank type code is refused.
        AddType(client, "C01", "Patient Care", "", "")
        Assert.Contains("Enter Valid Incident Type.", client.Messages())
        ' ctl01 names the first row, T01, so deleting it leaves only T06.
        client.Postback("RptIncidentType$ctl01$imgDelete")
        Assert.Equal({"T06"}, TypeRows(client))
    End Sub

    <Fact>
    Public Sub NewReportIsSavedWithTheNextNumberThenUpdated()
        Dim client As PageClient = PageClient.SignedIn()
        ' GetIncidNo with no arguments gives the number the next saved report is expected to
        ' carry, compared after reopening below.
        Dim number As String = CStr(client.PageMethod("GetIncidNo", New With {.paramData = New Dictionary(Of String, String)}))
        client.Open()
        AddType(client, "C01", "Patient Care", "T01", "Patient fall")
        client.Postback("btnIncidentRpt", Changes("chkIncdPatient", "on", "txtPatNo", "PT1001", "txtIncdDesc", "Fell near the bed"))
        Assert.Contains("Data Saved", client.Messages())
        Dim slno As String = client.Field("hdnIncdSlno")
        Assert.NotEqual("", slno)
        ' A fresh save sets status E.
        Assert.Equal("E", client.Field("hdnStatus"))
        ' btnhidEdit with hidIncNo reads the stored report back into the form, so the asserts
        ' after it check what was saved, not what was posted.
        client.Postback("btnhidEdit", Changes("hidIncNo", slno))
        Assert.Equal(number, client.Field("txtIncdNo"))
        Assert.Equal("Fell near the bed", client.Field("txtIncdDesc"))
        ' A save while hdnIncdSlno holds the report updates that report instead of adding one, so
        ' slno stays the same.
        client.Postback("btnIncidentRpt", Changes("txtIncdDesc", "Fell near the bed at night"))
        Assert.Contains("Data Updated", client.Messages())
        client.Postback("btnhidEdit", Changes("hidIncNo", slno))
        Assert.Equal("Fell near the bed at night", client.Field("txtIncdDesc"))
        Assert.Equal(slno, client.Field("hdnIncdSlno"))
    End Sub

    <Fact>
    Public Sub SavingChecksPersonTimesTypeAndDescription()
        Dim client As PageClient = PageClient.SignedIn()
        ' Each postback starts from the form the last response showed, so the fields set by one
        ' step carry into the next and each step breaks just the next rule in order: person,
        ' patient number, type, description, reported time.
        client.Postback("btnIncidentRpt", Changes("txtIncdDesc", "x"))
        Assert.Contains("Select person involved", client.Messages())
        client.Postback("btnIncidentRpt", Changes("chkIncdPatient", "on", "txtPatNo", ""))
        Assert.Contains("Enter patient No.", client.Messages())
        ' Nothing removes chkIncdPatient from the post, which is how an unticked box is sent.
        client.Postback("btnIncidentRpt", Changes("chkIncdPatient", Nothing, "chkIncdOther", "on", "txtPersonDetl", "Visitor"))
        Assert.Contains("Please choose incident type", client.Messages())
        AddType(client, "C01", "Patient Care", "T01", "Patient fall")
        client.Postback("btnIncidentRpt", Changes("txtIncdDesc", ""))
        Assert.Contains("Description of incident cannot be empty", client.Messages())
        Dim early As Date = PageClient.ParseDate(client.Field("txtIncdDate")).AddHours(-1)
        ' A reported time one hour before the incident time is refused.
        client.Postback("btnIncidentRpt", Changes("txtIncdDesc", "x", "txtRepDate", early.ToString(PageClient.DateFormat, Globalization.CultureInfo.InvariantCulture)))
        Assert.Contains("Reported time should be greater than incident time.", client.Messages())
        ' None of the refused saves stored a report.
        Assert.Equal("", client.Field("hdnIncdSlno"))
        ' The search leaves the page in edit mode with no report open, so there is nothing to update.
        client.Postback("btnIncidentRpt", Changes("txtRepDate", client.Field("txtIncdDate"), "hdnPageMode", "E"))
        ' The reported time equal to the incident time passes the time check, so the save gets as
        ' far as the update.
        Assert.Contains("Failed to update", client.Messages())
    End Sub

    <Fact>
    Public Sub NewClearsTheFormAndRefillsNowAndTheReporter()
        Dim client As PageClient = SavedReport("HOD1")
        ' The posted reporter and date are ignored: New refills them from the clock and from the
        ' signed-in HOD1, whose name is Rahul Menon.
        client.Postback("btnNew", Changes("txtReportedBy", "Someone else", "txtIncdDate", "01/01/2020 10:00:00 AM"))
        Assert.Equal("", client.Field("hdnIncdSlno"))
        Assert.Equal("", client.Field("txtPatNo"))
        Assert.Equal("", client.Field("txtIncdDesc"))
        Assert.Empty(TypeRows(client))
        Assert.Equal("N", client.Field("hdnPageMode"))
        Assert.InRange((Date.Now - PageClient.ParseDate(client.Field("txtIncdDate"))).TotalSeconds, -5, 120)
        Assert.Equal("Rahul Menon", client.Field("txtReportedBy"))
    End Sub

    <Fact>
    Public Sub PersonLookupGivesPatientOrEmployeeDetails()
        ' No sign-in: the lookup page method answers without a session.
        Dim client As New PageClient
        ' The patient number is matched regardless of case: pt1001 finds Thomas Mathew.
        Dim patient = DirectCast(client.PageMethod("IncidPerDetails", New With {.paramData = New With {.PtNo = "pt1001", .EmCode = ""}}), Dictionary(Of String, Object))
        Assert.Equal("Y", patient("RowStatus"))
        Assert.Equal("Thomas Mathew", patient("Name"))
        Dim employee = DirectCast(client.PageMethod("IncidPerDetails", New With {.paramData = New With {.PtNo = "", .EmCode = "emp002"}}), Dictionary(Of String, Object))
        ' emp002 comes back with code E002, so the key looked up is not the code returned.
        Assert.Equal("E002", employee("Code"))
        Assert.Equal("Rahul Menon", employee("Name"))
        Assert.Equal("Head of Department", employee("DSC_DESC"))
        Dim unknown = DirectCast(client.PageMethod("IncidPerDetails", New With {.paramData = New With {.PtNo = "", .EmCode = "NOBODY"}}), Dictionary(Of String, Object))
        ' An unknown code gives RowStatus N instead of an error.
        Assert.Equal("N", unknown("RowStatus"))
    End Sub

End Class
