Imports System.Globalization
Imports Xunit

''' <summary>HOD approval, corrective actions, review team, root cause analysis, search and reopening.</summary>
Public Class ReviewTests

    Private Shared Function Changes(ParamArray pairs As String()) As Dictionary(Of String, String)
        ' Shares IncidentEntryTests.Changes, so the same pairing rules hold.
        Return IncidentEntryTests.Changes(pairs)
    End Function

    Private Shared Function Later(ByVal client As PageClient, ByVal Hours As Integer) As String
        ' Incident time as the form shows it, moved by Hours and written back in DateFormat: with
        ' 10:00:00 AM and Hours 24 it gives 10:00:00 AM of the next day, with -1 it gives 09:00:00
        ' AM. Reading the form each time keeps every date relative to the report under test.
        Return PageClient.ParseDate(client.Field("txtIncdDate")).AddHours(Hours).ToString(PageClient.DateFormat, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>A saved report, approved by the HOD.</summary>
    Private Shared Function ApprovedReport() As PageClient
        Dim client As PageClient = IncidentEntryTests.SavedReport()
        ' The HOD time is an hour after the incident, which the approval's time rule needs.
        client.Postback("btnHodApproval", Changes("txtHod", "Rahul Menon", "txtHodid", "EMP002", "txtHodCode", "HOD1", "txtHodDsg", "Head of Department",
                                                  "txtHodImCor", "Patient moved to a low bed", "txtHodDate", Later(client, 1)))
        Assert.Contains("Data Updated", client.Messages())
        Return client
    End Function

    Private Shared Sub AddAction(ByVal client As PageClient, ByVal Action As String, ByVal DueDate As String)
        ' Fills the footer row, whose controls NameIn finds as the last matching names, and clicks
        ' its imgAdd; as an image button it posts name.x and name.y. While a row is being edited
        ' the same click replaces that row instead of adding one.
        client.Postback(client.NameIn("rptAction", "imgAdd"), Changes(client.NameIn("rptAction", "txtFtrActionRecm"), Action,
                        client.NameIn("rptAction", "txtFtrResponsibility"), "Ward sister", client.NameIn("rptAction", "txtFtrhidDueDate"), DueDate))
    End Sub

    Private Shared Sub AddMember(ByVal client As PageClient, ByVal Name As String, ByVal Id As String, ByVal Designation As String)
        ' The same footer pattern for the analysis team: name, employee id and designation.
        client.Postback(client.NameIn("rptRca", "imgAdd"), Changes(client.NameIn("rptRca", "txtFtrRcaMembers"), Name,
                        client.NameIn("rptRca", "txtFtrRcaMembersid"), Id, client.NameIn("rptRca", "txtFtrRcaMembersDsg"), Designation))
    End Sub

    <Fact>
    Public Sub HodApprovalFollowsTheEntryAndPrecedesTheAnalysis()
        Dim fresh As PageClient = PageClient.SignedIn()
        ' Approval on a page with no saved report is refused.
        fresh.Postback("btnHodApproval", Changes("txtHod", "Rahul Menon", "txtHodid", "EMP002"))
        Assert.Contains("HOD approval not possible before incident entry", fresh.Messages())
        Dim client As PageClient = IncidentEntryTests.SavedReport()
        ' An approval time an hour before the incident is refused; the next try, an hour after,
        ' moves the status to H.
        client.Postback("btnHodApproval", Changes("txtHod", "Rahul Menon", "txtHodid", "EMP002", "txtHodDate", Later(client, -1)))
        Assert.Contains("HOD approval time should be greater than incident time.", client.Messages())
        client.Postback("btnHodApproval", Changes("txtHod", "Rahul Menon", "txtHodid", "EMP002", "txtHodDate", Later(client, 1)))
        Assert.Contains("Data Updated", client.Messages())
        Assert.Equal("H", client.Field("hdnStatus"))
        Dim slno As String = client.Field("hdnIncdSlno")
        ' A second client opens the report by address, as a list link does, with status H; saving
        ' the entry there is refused.
        Dim editor As PageClient = PageClient.SignedIn("NURSE1", "?CallFrom=NEWLIST&INCIDENTNO=" & slno & "&status=H")
        editor.Postback("btnIncidentRpt")
        Assert.Contains("Unable to edit incident entries after HOD approval", editor.Messages())
        ' Once the analysis is saved, a further HOD approval fails.
        client.Postback("btnRouteSave", Changes("txtReceivedBy", "Meera Nair", "txtReceivedByid", "EMP003"))
        Assert.Contains("Data Updated", client.Messages())
        client.Postback("btnHodApproval", Changes("txtHod", "Rahul Menon", "txtHodid", "EMP002"))
        Assert.Contains("HOD approval not possible after analysis", client.Messages())
    End Sub

    <Fact>
    Public Sub ActionsAreCheckedAddedEditedAndDeleted()
        Dim client As PageClient = PageClient.SignedIn()
        ' An empty action is refused, then a due date one day before the incident.
        AddAction(client, "", Later(client, 24))
        Assert.Contains("Enter actions recommended", client.Messages())
        AddAction(client, "Low beds", Later(client, -24))
        Assert.Contains("Due date should be greater than incident date", client.Messages())
        AddAction(client, "Low beds", Later(client, 24))
        AddAction(client, "Bed rails", Later(client, 48))
        Assert.Equal({"Low beds", "Bed rails"}, client.Rows("rptAction", "hidActionRecm"))
        ' Editing the first row loads its values into the footer.
        client.Postback("rptAction$ctl01$imgEdit")
        Assert.Equal("Low beds", client.Field(client.NameIn("rptAction", "txtFtrActionRecm")))
        ' Adding while editing changes the first row's responsibility in place; the count stays at
        ' two.
        client.Postback(client.NameIn("rptAction", "imgAdd"), Changes(client.NameIn("rptAction", "txtFtrResponsibility"), "Night nurse"))
        Assert.Equal({"Night nurse", "Ward sister"}, client.Rows("rptAction", "hidResponsibility"))
        ' The same for the second row, this time its action text.
        client.Postback("rptAction$ctl02$imgEdit")
        client.Postback(client.NameIn("rptAction", "imgAdd"), Changes(client.NameIn("rptAction", "txtFtrActionRecm"), "Bed rails on both sides"))
        Assert.Equal({"Low beds", "Bed rails on both sides"}, client.Rows("rptAction", "hidActionRecm"))
        ' ctl02 names the second row, so only Low beds is left.
        client.Postback("rptAction$ctl02$imgDelete")
        Assert.Equal({"Low beds"}, client.Rows("rptAction", "hidActionRecm"))
    End Sub

    <Fact>
    Public Sub TeamMembersAreCheckedAddedEditedAndDeleted()
        Dim client As PageClient = PageClient.SignedIn()
        ' A member without an employee id is refused; the message ends in a space.
        AddMember(client, "Meera Nair", "", "")
        Assert.Contains("Select team member ", client.Messages())
        AddMember(client, "Meera Nair", "EMP003", "Quality Manager")
        AddMember(client, "Joseph Kurian", "EMP004", "Consultant")
        Assert.Equal({"EMP003", "EMP004"}, client.Rows("rptRca", "hidRcaMemberCode"))
        ' Edit the second member and change only the designation.
        client.Postback("rptRca$ctl02$imgEdit")
        client.Postback(client.NameIn("rptRca", "imgAdd"), Changes(client.NameIn("rptRca", "txtFtrRcaMembersDsg"), "Senior Consultant"))
        Assert.Equal({"Quality Manager", "Senior Consultant"}, client.Rows("rptRca", "hidDesignation"))
        ' Deleting ctl01, the first row, leaves EMP004.
        client.Postback("rptRca$ctl01$imgDelete")
        Assert.Equal({"EMP004"}, client.Rows("rptRca", "hidRcaMemberCode"))
    End Sub

    <Fact>
    Public Sub RootCauseAnalysisIsCheckedSavedAndReopened()
        Dim saved As PageClient = IncidentEntryTests.SavedReport()
        ' Analysis on a report that is not yet approved is refused.
        saved.Postback("btnRouteSave", Changes("txtReceivedBy", "Meera Nair", "txtReceivedByid", "EMP003"))
        Assert.Contains("Root cause analysis not possible before HOD approval", saved.Messages())
        Dim client As PageClient = ApprovedReport()
        ' A missing receiving employee is refused.
        client.Postback("btnRouteSave")
        Assert.Contains("Select received employee", client.Messages())
        Dim early As String = Later(client, -1)
        ' Each pass sets all four dates an hour after the incident, then moves one of them to an
        ' hour before, so each rule shows its own message; the dictionary is built anew each pass,
        ' so only one date is early at a time.
        For Each check In {({"txtQAdateTime", "QA received time should be greater than incident time"}),
                           ({"txtRCAdate", "RCA time should be greater than incident time"}),
                           ({"txtEventDate", "Event date time should be greater than incident time"}),
                           ({"txtVerifyDate", "Verified date & time should be greater than incident time"})}
            Dim dates As Dictionary(Of String, String) = Changes("txtReceivedBy", "Meera Nair", "txtReceivedByid", "EMP003", "txtQAdateTime", Later(client, 1),
                                                                 "txtRCAdate", Later(client, 1), "txtEventDate", Later(client, 1), "txtVerifyDate", Later(client, 1))
            dates(check(0)) = early
            client.Postback("btnRouteSave", dates)
            Assert.Contains(check(1), client.Messages())
        Next
        AddAction(client, "Low beds", Later(client, 24))
        AddMember(client, "Joseph Kurian", "EMP004", "Consultant")
        ' The other three dates are not in Changes, so they post as the form shows them after the
        ' loop's last postback, where they were set an hour after the incident.
        client.Postback("btnRouteSave", Changes("txtReceivedBy", "Meera Nair", "txtReceivedByid", "EMP003", "txtReceivedByDsg", "Quality Manager",
                                                "txtVerifyDate", Later(client, 1), "chkNearmiss", "on", "txtReference", "REF-7", "txtEventSequence", "Patient got up alone",
                                                "txtCauseEffectDiagram", "&lt;p&gt;Bed too high&lt;/p&gt;"))
        Assert.Contains("Data Updated", client.Messages())
        ' A saved analysis sets status C.
        Assert.Equal("C", client.Field("hdnStatus"))
        Dim slno As String = client.Field("hdnIncdSlno")
        ' Reopened from the database, so the asserts check what was stored.
        client.Postback("btnhidEdit", Changes("hidIncNo", slno))
        Assert.Equal("Meera Nair", client.Field("txtReceivedBy"))
        ' Field reads a ticked box as on and an unticked one as Nothing.
        Assert.Equal("on", client.Field("chkNearmiss"))
        Assert.Null(client.Field("chkAdverseEvent"))
        Assert.Equal("REF-7", client.Field("txtReference"))
        Assert.Equal("Patient got up alone", client.Field("txtEventSequence"))
        Assert.Equal("&lt;p&gt;Bed too high&lt;/p&gt;", client.Field("txtCauseEffectDiagram"))
        Assert.Equal({"Low beds"}, client.Rows("rptAction", "hidActionRecm"))
        ' The due date comes back in the same DateFormat text it was sent in.
        Assert.Equal({Later(client, 24)}, client.Rows("rptAction", "hidDueDate"))
        Assert.Equal({"EMP004"}, client.Rows("rptRca", "hidRcaMemberCode"))
        ' An action stored with no status (the column allows it) shows as pending, and the rest still loads.
        Using connection As New Npgsql.NpgsqlConnection("Host=127.0.0.1;Port=5433;Username=postgres;Database=quality"),
              command As New Npgsql.NpgsqlCommand("INSERT INTO incident_actions (irc_slno, ipn_order, ipc_actions) VALUES (@slno, 2, 'Dry the floor')", connection)
            connection.Open()
            ' The report key column takes a number, so slno is converted.
            command.Parameters.AddWithValue("slno", CInt(slno))
            command.ExecuteNonQuery()
        End Using
        client.Postback("btnhidEdit", Changes("hidIncNo", slno))
        ' The inserted action's row is found through its input's value and must read Pending,
        ' while the team list still loads beside it.
        Assert.Contains("Pending", client.Document.DocumentNode.SelectSingleNode("//input[@value='Dry the floor']/ancestor::tr[1]").InnerText)
        Assert.Equal({"EMP004"}, client.Rows("rptRca", "hidRcaMemberCode"))
    End Sub

    <Fact>
    Public Sub SearchListsReportsAndReopensOne()
        Dim client As PageClient = IncidentEntryTests.SavedReport()
        Dim slno As String = client.Field("hdnIncdSlno")
        ' This report is approved; the other one below stays at status E.
        client.Postback("btnHodApproval", Changes("txtHod", "Rahul Menon", "txtHodid", "EMP002", "txtHodImCor", "Moved to a low bed", "txtHodDate", Later(client, 1)))
        Dim other As PageClient = IncidentEntryTests.SavedReport()
        Dim otherSlno As String = other.Field("hdnIncdSlno")
        other.Postback("btnhidEdit", Changes("hidIncNo", otherSlno))
        Dim number As String = other.Field("txtIncdNo")
        ' btnSearch lists reports: the unapproved one is there, the approved one is not.
        other.Postback("btnSearch")
        Assert.Contains(otherSlno, other.Rows("RptrPendinglist", "hidIncidentSlnoNo"))
        Assert.DoesNotContain(slno, other.Rows("RptrPendinglist", "hidIncidentSlnoNo"))
        ' The other report's row, found by its hidden slno, shows its number, the kind of person
        ' and the type.
        Dim row = other.Document.DocumentNode.SelectSingleNode("//input[@value='" & otherSlno & "' and contains(@name,'hidIncidentSlnoNo')]/ancestor::tr[1]")
        Assert.Contains(number, row.InnerText)
        Assert.Contains("Patient", row.InnerText)
        Assert.Contains("Patient fall", row.InnerText)
        Dim today As String = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        ' Today's range together with the number narrows the list to exactly that report.
        other.Postback("btnSearchShow", Changes("txtFrmdate", today, "txttoDate", today, "txtIncNo", number))
        Assert.Equal({otherSlno}, other.Rows("RptrPendinglist", "hidIncidentSlnoNo"))
        ' A range holding no reports gives the no-data message.
        other.Postback("btnSearchShow", Changes("txtFrmdate", "01/01/2000", "txttoDate", "02/01/2000", "txtIncNo", ""))
        Assert.Contains("No data found!.", other.Messages())
        ' The approved report can still be reopened by slno from this client, bringing back its
        ' type, HOD correction and status.
        other.Postback("btnhidEdit", Changes("hidIncNo", slno))
        Assert.Equal(slno, other.Field("hdnIncdSlno"))
        Assert.Equal({"T01"}, other.Rows("RptIncidentType", "hdnTypeCode"))
        Assert.Equal("Moved to a low bed", other.Field("txtHodImCor"))
        Assert.Equal("H", other.Field("hdnStatus"))
    End Sub

    <Fact>
    Public Sub ListsOpenTheReportByAddress()
        Dim client As PageClient = IncidentEntryTests.SavedReport()
        Dim slno As String = client.Field("hdnIncdSlno")
        ' QM1, opening a status E report from the pending list, may approve but may neither save
        ' the entry nor search.
        Dim pending As PageClient = PageClient.SignedIn("QM1", "?CallFrom=PENDLIST&INCIDENTNO=" & slno & "&status=E")
        Assert.Equal(slno, pending.Field("hdnIncdSlno"))
        Assert.True(pending.Disabled("btnIncidentRpt"))
        Assert.True(pending.Disabled("btnSearch"))
        Assert.False(pending.Disabled("btnHodApproval"))
        Assert.Equal("D03", pending.Field("hdnHodDsg"))
        client.Postback("btnHodApproval", Changes("txtHod", "Rahul Menon", "txtHodid", "EMP002", "txtHodDate", Later(client, 1)))
        ' Once approved, the same address with status H disables approval.
        pending = PageClient.SignedIn("QM1", "?CallFrom=PENDLIST&INCIDENTNO=" & slno & "&status=H")
        Assert.True(pending.Disabled("btnHodApproval"))
        Dim other As PageClient = IncidentEntryTests.SavedReport()
        Dim otherSlno As String = other.Field("hdnIncdSlno")
        ' HOD1, opening an E report from the new list, may still edit it, and the reporter field
        ' shows HOD1's own name.
        Dim editor As PageClient = PageClient.SignedIn("HOD1", "?CallFrom=NEWLIST&INCIDENTNO=" & otherSlno & "&status=E")
        Assert.Equal("Rahul Menon", editor.Field("txtReportedBy"))
        editor.Postback("btnIncidentRpt", Changes("txtIncdDesc", "Seen again"))
        Assert.Contains("Data Updated", editor.Messages())
        ' Reopened by the first client, the reporter is still Anita Thomas, the edit is kept, and
        ' saving the entry is disabled.
        other.Postback("btnhidEdit", Changes("hidIncNo", otherSlno))
        Assert.Equal("Anita Thomas", other.Field("txtReportedBy"))
        Assert.Equal("Seen again", other.Field("txtIncdDesc"))
        Assert.True(other.Disabled("btnIncidentRpt"))
    End Sub

End Class
