Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' The appointment list as its host serves it: ./site.sh test starts the site and sets SITE_URL
''' and SITE_DB. Each test starts from the rows below, on today's date.
''' </summary>
Public Class PageTests

    ''' <summary>
    ''' Today and Tomorrow use dd/MM/yyyy, the format passed to AppDt and txtSelectedDate, while the
    ''' rows seeded below use yyyy-MM-dd.
    ''' </summary>
    Private ReadOnly SiteUrl As String = Environment.GetEnvironmentVariable("SITE_URL")
    Private ReadOnly Today As String = Date.Today.ToString("dd/MM/yyyy")
    Private ReadOnly Tomorrow As String = Date.Today.AddDays(1).ToString("dd/MM/yyyy")

    Public Sub New()
        ' These yyyy-MM-dd strings must match what date(BOOK_FRMTIME) yields, because the booking
        ' query filters on that against a yyyy-MM-dd value.
        Dim d As String = Date.Today.ToString("yyyy-MM-dd"), t As String = Date.Today.AddDays(1).ToString("yyyy-MM-dd")
        ' xUnit builds a new instance for each test, so every test reseeds the shared database
        ' file. In the seed, US1 (type 'U') and D3 (not a radiologist) must stay off the lists,
        ' and booking 5 is cancelled. Booking 6 is on the next day, and only CT1 has a room (7).
        ' Only U1 holds SHWCALLPAT.
        Sql("DELETE FROM MACHINE; DELETE FROM DOCTOR; DELETE FROM PATIENT; DELETE FROM BOOKING; DELETE FROM ROOM; DELETE FROM TV_CALL_QUEUE;
             DELETE FROM RADIOLOGY_PARAMETER; DELETE FROM HOSPITAL_SETTINGS; DELETE FROM USER_MENU;
             INSERT INTO MACHINE VALUES ('CT1','CT Scanner','R'),('MR1','MRI','R'),('US1','Ultrasound','U');
             INSERT INTO DOCTOR VALUES ('D1','Dr Rao','Y'),('D2','Dr Iyer','Y'),('D3','Dr Nurse','N');
             INSERT INTO PATIENT VALUES ('P1','Anu','9000000001','p1.jpg','Y'),('P2','Babu','9000000002',NULL,'N'),
               ('P3','Chitra',NULL,NULL,'N'),('P4','Dev',NULL,NULL,'N'),('P5','Esha',NULL,NULL,'N'),('P6','Faiz',NULL,NULL,'N');
             INSERT INTO BOOKING (BK_SLNO,HO_CODE,PT_NO,EQ_CODE,DO_CODE,PDC_DESC,BOOK_FRMTIME,BOOK_STATUS,BOOK_CANCEL,BilledStatus,EMERGENCY_MARK,Rbc_Priority,RDN_TOKEN) VALUES
               (1,'H1','P1','CT1','D1','CT Head','" & d & " 09:30:00','W','N','Y','N','H',NULL),
               (2,'H1','P2','MR1','D2','MRI Knee','" & d & " 10:00:00','W','N','N','N','N',NULL),
               (8,'H1','P2','MR1',NULL,'MRI Hip','" & d & " 10:30:00','W','N','N','N','N',NULL),
               (3,'H1','P3','CT1','D2','CT Chest','" & d & " 08:15:00','A','N','Y','Y','N',1),
               (4,'H1','P4','MR1','D1','MRI Brain','" & d & " 08:45:00','C','N','Y','N','N',2),
               (5,'H1','P5','CT1','D1','CT Neck','" & d & " 11:00:00','W','Y','N','N','N',NULL),
               (6,'H1','P6','CT1','D1','CT Spine','" & t & " 09:00:00','W','N','N','N','N',NULL);
             INSERT INTO ROOM VALUES (7,'H1','CT1','Room 1');
             INSERT INTO RADIOLOGY_PARAMETER VALUES ('H1','O1','T','Y');
             INSERT INTO HOSPITAL_SETTINGS VALUES ('/photos');
             INSERT INTO USER_MENU VALUES ('H1','U1','RD','SHWCALLPAT');")
    End Sub

    ''' <summary>
    ''' ExecuteScalar runs every statement in the text and returns the first column of the first
    ''' row. For DML that is Nothing, and SQLite's COUNT comes back as a Long, hence 1L below.
    ''' </summary>
    Private Function Sql(ByVal text As String) As Object
        Using connection As New SqliteConnection("Data Source=" & Environment.GetEnvironmentVariable("SITE_DB"))
            connection.Open()
            Using command As New SqliteCommand(text, connection)
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The cookie container keeps the session cookie, so later requests on this client share the
    ''' signed-in session. Passing Nothing skips sign-in and gives a client with an empty session.
    ''' </summary>
    Private Function SignIn(Optional ByVal userCode As String = "U1") As HttpClient
        Dim client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer}) With {.BaseAddress = New Uri(SiteUrl)}
        If userCode IsNot Nothing Then client.GetAsync("SignIn.axd?HoCode=H1&OutletCode=O1&UserName=Tester&UserCode=" & userCode).Result.EnsureSuccessStatusCode()
        Return client
    End Function

    Private Function GetPage(ByVal client As HttpClient, Optional ByVal appDt As String = Nothing) As String
        Return client.GetStringAsync("Radiology/RadiologyAppointmentList.aspx" & If(appDt Is Nothing, "", "?AppDt=" & appDt)).Result
    End Function

    ''' <summary>Posts the page's form back as the browser would, with target and changed fields.</summary>
    Private Function PostBack(ByVal client As HttpClient, ByVal page As String, ByVal target As String, ByVal ParamArray fields() As String) As String
        ' Only hidden inputs are scraped below, so both dropdowns are seeded with "0" (ALL) unless
        ' the fields override them.
        Dim form As New Dictionary(Of String, String) From {{"cmbMachine", "0"}, {"cmbRadiologist", "0"}}
        For Each input As Match In Regex.Matches(page, "<input[^>]*type=""hidden""[^>]*>")
            ' Attribute values arrive HTML-encoded, and view state must be sent back decoded or
            ' the page rejects the postback.
            form(Regex.Match(input.Value, "name=""([^""]*)""").Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
        Next
        ' __EVENTTARGET names the control whose server event the page should raise.
        form("__EVENTTARGET") = target
        ' Fields come in name/value pairs, so an odd count would index past the end of the array.
        For i As Integer = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Dim response = client.PostAsync("Radiology/RadiologyAppointmentList.aspx", New FormUrlEncodedContent(form)).Result
        Return response.EnsureSuccessStatusCode().Content.ReadAsStringAsync().Result
    End Function

    Private Function PageMethod(ByVal client As HttpClient, ByVal name As String, ByVal json As String) As String
        Dim response = client.PostAsync("Radiology/RadiologyAppointmentList.aspx/" & name, New StringContent(json, Encoding.UTF8, "application/json")).Result
        ' Page methods wrap their result as {"d":...}. Only a string result is extracted; anything
        ' else, including an error body, yields "".
        Return Regex.Match(response.Content.ReadAsStringAsync().Result, """d"":""([^""]*)""").Groups(1).Value
    End Function

    Private Function Waiting(ByVal page As String) As String
        ' Slices the HTML from the Waiting caption to the next PanelCaption, so assertions see
        ' only the waiting list.
        Return Regex.Match(page, "Waiting\s*</div>(.*?)PanelCaption", RegexOptions.Singleline).Groups(1).Value
    End Function

    Private Function Arrived(ByVal page As String) As String
        ' Slices from the Arrived caption to the hidimgpath field, which follows the arrived list.
        Return Regex.Match(page, "Arrived\s*</div>(.*?)id=""hidimgpath""", RegexOptions.Singleline).Groups(1).Value
    End Function

    Private Function Count(ByVal text As String, ByVal pattern As String) As Integer
        Return Regex.Matches(text, pattern).Count
    End Function

    <Fact>
    Public Sub SignedInPageListsTheMachinesRadiologistsAndTheDaysBookings()
        Dim page As String = GetPage(SignIn(), Today)
        ' Machines are ordered by EQ_NAME ("CT Scanner" before "MRI"), and US1 is excluded by its
        ' type.
        Assert.Matches("<option selected=""selected"" value=""0"">ALL</option>\s*<option value=""CT1"">CT Scanner</option>\s*<option value=""MR1"">MRI</option>\s*</select>", page)
        ' Ordering by DOC_NAME puts D2 "Dr Iyer" before D1 "Dr Rao", and D3 is no radiologist.
        Assert.Matches("<option selected=""selected"" value=""0"">ALL</option>\s*<option value=""D2"">Dr Iyer</option>\s*<option value=""D1"">Dr Rao</option>\s*</select>", page)

        Dim waitingList As String = Waiting(page)
        Assert.Matches("(?s)P1\s*</td>\s*<td[^>]*>\s*<img src='/photos/PatientPhoto/p1.jpg'[^>]*>\s*Anu.*?9000000001.*?CT Head.*?CT Scanner\s*</td>\s*<td[^>]*>\s*Dr Rao\s*</td>\s*<td[^>]*>\s*09:30\s*</td>\s*<td[^>]*>\s*<img src='../img/Billed.png'", waitingList)
        Assert.Matches("<img src='../img/nophoto.png'[^>]*>\s*Babu", waitingList)
        ' Bookings 2 and 8 are unbilled with priority 'N', so both hits come from booking 1.
        Assert.Equal(2, Count(waitingList, "Priority03.png|Billed.png"))
        ' Babu appears twice, for bookings 2 and 8. Booking 8 has no doctor and survives only
        ' through the LEFT JOIN on DOCTOR.
        Assert.Equal(2, Count(waitingList, "Babu"))
        ' There is one arrive button for each of bookings 1, 2 and 8 on today's date.
        Assert.Equal(3, Count(waitingList, "btnArrive"))
        ' Booking 5 is waiting but has BOOK_CANCEL 'Y'. The query still returns it, so this checks
        ' that the page drops cancelled rows.
        Assert.DoesNotContain("Esha", waitingList)
        Assert.DoesNotContain("Chitra", waitingList)

        Dim arrivedList As String = Arrived(page)
        ' Status "A" also fetches 'C' rows. Ordering by time puts Chitra (08:15, emergency) before
        ' Dev (08:45, completed).
        Assert.Matches("(?s)Chitra.*title='Patient Arrived'.*title='Emergency '.*btnUnmarkarrive.*Dev.*Completed", arrivedList)
        ' Only the 'A' booking can be unmarked; the completed one gets no button.
        Assert.Equal(1, Count(arrivedList, "btnUnmarkarrive"))
        Assert.DoesNotContain("Anu", arrivedList)
    End Sub

    <Fact>
    Public Sub ArriveButtonIsAbsentForADayAfterToday()
        ' Booking 6 is waiting on the next day, and a future day's list offers no arrive button.
        Dim waitingList As String = Waiting(GetPage(SignIn(), Tomorrow))
        Assert.Contains("Faiz", waitingList)
        Assert.DoesNotContain("btnArrive", waitingList)
    End Sub

    <Fact>
    Public Sub WithoutAppDtNoListBindsOnTheFirstLoad()
        Dim page As String = GetPage(SignIn())
        Assert.Contains("<option value=""CT1"">CT Scanner</option>", page)
        ' hidbkslno and hidAbkslno appear with waiting and arrived rows, so their absence shows
        ' that neither list bound.
        Assert.DoesNotContain("hidbkslno", page)
        Assert.DoesNotContain("hidAbkslno", page)
    End Sub

    <Fact>
    Public Sub MachineOrRadiologistPostbackNarrowsBothLists()
        Dim client As HttpClient = SignIn()
        Dim page As String = GetPage(client, Today)

        ' Both postbacks reuse the same first page, so each changes one filter while the other
        ' stays at ALL.
        Dim byMachine As String = PostBack(client, page, "cmbMachine", "cmbMachine", "CT1")
        Assert.Contains("Anu", Waiting(byMachine))
        ' Babu's bookings are on MR1; Dev's is on MR1 too.
        Assert.DoesNotContain("Babu", Waiting(byMachine))
        Assert.Contains("Chitra", Arrived(byMachine))
        Assert.DoesNotContain("Dev", Arrived(byMachine))

        ' D2 keeps booking 2 (Babu) and booking 3 (Chitra), and drops Anu's and Dev's bookings,
        ' which are under D1.
        Dim byRadiologist As String = PostBack(client, page, "cmbRadiologist", "cmbRadiologist", "D2")
        Assert.Contains("Babu", Waiting(byRadiologist))
        Assert.DoesNotContain("Anu", Waiting(byRadiologist))
        Assert.Contains("Chitra", Arrived(byRadiologist))
        Assert.DoesNotContain("Dev", Arrived(byRadiologist))
    End Sub

    <Fact>
    Public Sub RefreshShowsTheSelectedDay()
        Dim client As HttpClient = SignIn()
        ' The date goes in txtSelectedDate, and the refresh rebinds both lists for that day.
        Dim page As String = PostBack(client, GetPage(client, Today), "btnrefresh", "txtSelectedDate", Tomorrow)
        Assert.Contains("Faiz", Waiting(page))
        Assert.DoesNotContain("Anu", Waiting(page))
        Assert.DoesNotContain("Chitra", Arrived(page))
    End Sub

    <Fact>
    Public Sub UnmarkArrivalPutsAnArrivedBookingBackInWaiting()
        Dim client As HttpClient = SignIn()
        ' Booking 3 is 'A', so the update matches one row, moves it to 'W' and clears its token.
        Dim page As String = PostBack(client, GetPage(client, Today), "btnunmarkArrival", "hidMbkslno", "3")
        Assert.Contains("ShowError('Info','Data Updated Successfully');", page)
        Assert.Contains("Chitra", Waiting(page))
        Assert.DoesNotContain("Chitra", Arrived(page))
    End Sub

    <Fact>
    Public Sub UnmarkArrivalOfABookingNotArrivedOrOnAFailingDatabaseSendsTheError()
        Dim client As HttpClient = SignIn()
        ' Booking 4 is 'C', so the WHERE BOOK_STATUS = 'A' update matches nothing and the database
        ' stays unchanged.
        Dim page As String = PostBack(client, GetPage(client, Today), "btnunmarkArrival", "hidMbkslno", "4")
        Assert.Contains("ShowError('Error','Unable To Update Data ');", page)
        Assert.Equal("C", Sql("SELECT BOOK_STATUS FROM BOOKING WHERE BK_SLNO = 4"))
        ' A failing database shows the same message.
        Sql("CREATE TRIGGER FAIL_UPDATE BEFORE UPDATE ON BOOKING BEGIN SELECT RAISE(ABORT, 'disk I/O error'); END;")
        ' RAISE(ABORT) makes the UPDATE throw rather than return 0. The Finally block drops the
        ' trigger, which would otherwise persist in the shared file for later tests.
        Try
            page = PostBack(client, GetPage(client, Today), "btnunmarkArrival", "hidMbkslno", "3")
            Assert.Contains("ShowError('Error','Unable To Update Data ');", page)
        Finally
            Sql("DROP TRIGGER FAIL_UPDATE")
        End Try
    End Sub

    <Fact>
    Public Sub CallPatientQueuesTheCallForTheMachinesRoom()
        Dim client As HttpClient = SignIn()
        ' CT1 maps to ROOM 7, so the queued row records room 7.
        Assert.Equal("S", PageMethod(client, "CallPatient", "{""Ptid"":""P3"",""EqCode"":""CT1"",""token"":""1""}"))
        Assert.Equal("P3 CT1 7 1", Sql("SELECT PT_NO || ' ' || EQ_CODE || ' ' || TRN_SLNO || ' ' || TOKEN FROM TV_CALL_QUEUE"))
        ' MR1 has no ROOM row, so the call is refused with "NO" and nothing is queued.
        Assert.Equal("NO", PageMethod(client, "CallPatient", "{""Ptid"":""P4"",""EqCode"":""MR1"",""token"":""2""}"))
        ' A client with an empty session gets "E".
        Assert.Equal("E", PageMethod(SignIn(Nothing), "CallPatient", "{""Ptid"":""P3"",""EqCode"":""CT1"",""token"":""1""}"))
        ' Only the first call inserted a row; the "NO" and "E" calls wrote nothing.
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM TV_CALL_QUEUE"))
    End Sub

    <Fact>
    Public Sub CallColumnNeedsTheSettingAndTheUsersRight()
        Dim page As String = GetPage(SignIn("U1"), Today)
        ' U1 holds SHWCALLPAT and the outlet's CALL_PATIENT is 'Y', so the call column is shown.
        Assert.Contains("$('.Tdcallpatient').show();", page)
        ' There is one call button for each arrived-list row, Chitra and Dev.
        Assert.Equal(2, Count(Arrived(page), "btnCallPat"))
        Assert.Contains("tdheadBtn", page)

        ' U2 has no USER_MENU row, so neither the buttons nor their header render.
        page = GetPage(SignIn("U2"), Today)
        Assert.DoesNotContain("btnCallPat", page)
        Assert.DoesNotContain("tdheadBtn", page)

        ' With the setting turned off, the column is hidden even for U1, who holds the right.
        Sql("UPDATE RADIOLOGY_PARAMETER SET CALL_PATIENT = 'N'")
        Assert.Contains("$('.Tdcallpatient').hide();", GetPage(SignIn("U1"), Today))
    End Sub

    <Fact>
    Public Sub MarkArrivalMovesAWaitingBookingToArrivedWithTheNextToken()
        Dim client As HttpClient = SignIn()
        Assert.Equal("S", PageMethod(client, "MarkArrival", "{""BkSlno"":""1""}"))
        ' The token is the MAX(RDN_TOKEN) of H1's bookings that day plus 1: booking 4 holds 2, so
        ' the result is 3. Booking 6's day is not counted.
        Assert.Equal("A 3", Sql("SELECT BOOK_STATUS || ' ' || RDN_TOKEN FROM BOOKING WHERE BK_SLNO = 1"))
        Assert.Contains("Anu", Arrived(GetPage(client, Today)))
        ' The booking is no longer 'W', so the update matches no row and returns "F".
        Assert.Equal("F", PageMethod(client, "MarkArrival", "{""BkSlno"":""1""}"))
        Assert.Equal("E", PageMethod(SignIn(Nothing), "MarkArrival", "{""BkSlno"":""2""}"))
        ' The call without a session changed nothing.
        Assert.Equal("W", Sql("SELECT BOOK_STATUS FROM BOOKING WHERE BK_SLNO = 2"))
    End Sub

End Class
