Imports System.Globalization
Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain

    Public Class RadiologyBLL

        ''' <summary>
        ''' The bookings of one hospital and day: "W" the waiting ones, "A" the arrived and
        ''' completed ones.
        ''' </summary>
        Public Function GetWaitingPatientsForAppointment(ByVal AppDate As Date, ByVal HoCode As String, ByVal Status As String) As DataTable
            Return Db.Query("SELECT b.BK_SLNO, b.PT_NO, p.PTC_NAME, p.PTC_MOBILE, p.PTC_PATIENTIMAGENAME, p.PTC_CONFIRM, b.PDC_DESC, " &
                            "b.EQ_CODE, m.EQ_NAME, b.DO_CODE, d.DOC_NAME, b.BOOK_FRMTIME, b.BOOK_STATUS, b.BOOK_CANCEL, b.BilledStatus, " &
                            "b.EMERGENCY_MARK, b.Rbc_Priority, b.RDN_TOKEN " &
                            "FROM BOOKING b JOIN PATIENT p ON p.PT_NO = b.PT_NO JOIN MACHINE m ON m.EQ_CODE = b.EQ_CODE " &
                            "LEFT JOIN DOCTOR d ON d.DO_CODE = b.DO_CODE " &
                            "WHERE b.HO_CODE = @p0 AND date(b.BOOK_FRMTIME) = @p1 AND b.BOOK_STATUS IN (@p2, @p3) " &
                            "ORDER BY b.BOOK_FRMTIME, b.BK_SLNO",
                            HoCode, AppDate.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), Status, If(Status = "A", "C", Status))
        End Function

        ''' <summary>
        ''' The settings of that hospital and outlet, or Nothing when they have none.
        ''' </summary>
        Public Function GetRadiologyParameterSettings(ByVal HoCode As String, ByVal OutletCode As String) As RadiologyParameterDTO
            Dim dtTable As DataTable = Db.Query("SELECT CALL_MODE, CALL_PATIENT FROM RADIOLOGY_PARAMETER WHERE HO_CODE = @p0 AND OUTLET_CODE = @p1", HoCode, OutletCode)
            If dtTable.Rows.Count = 0 Then Return Nothing
            Return New RadiologyParameterDTO With {.CallMode = Convert.ToString(dtTable.Rows(0)("CALL_MODE")), .CallPatient = Convert.ToString(dtTable.Rows(0)("CALL_PATIENT"))}
        End Function

        ''' <summary>
        ''' Marks a waiting booking arrived and gives it the next token of its day and hospital.
        ''' </summary>
        Public Function MarkArrival(ByVal Booking As RadiologyDTO) As Boolean
            Return Db.Execute("UPDATE BOOKING SET BOOK_STATUS = 'A', RDN_TOKEN = (SELECT IFNULL(MAX(t.RDN_TOKEN), 0) + 1 FROM BOOKING t " &
                              "WHERE t.HO_CODE = BOOKING.HO_CODE AND date(t.BOOK_FRMTIME) = date(BOOKING.BOOK_FRMTIME)) " &
                              "WHERE BK_SLNO = @p0 AND BOOK_STATUS = 'W' AND BOOK_CANCEL = 'N'", Booking.BK_SlNo) = 1
        End Function

        ''' <summary>
        ''' Puts an arrived booking back to waiting; False when it was not arrived.
        ''' </summary>
        Public Function UnMarkArrival(ByVal Booking As RadiologyDTO) As Boolean
            Return Db.Execute("UPDATE BOOKING SET BOOK_STATUS = 'W', RDN_TOKEN = NULL WHERE BK_SLNO = @p0 AND BOOK_STATUS = 'A'", Booking.BK_SlNo) = 1
        End Function

        Public Function GetRoom(ByVal HoCode As String, ByVal EqCode As String) As DataTable
            Return Db.Query("SELECT TRN_SLNO FROM ROOM WHERE HO_CODE = @p0 AND EQ_CODE = @p1 ORDER BY TRN_SLNO", HoCode, EqCode)
        End Function

        ''' <summary>
        ''' Puts the call of a patient to a room in the queue that the room's TV shows.
        ''' </summary>
        Public Function TV_SavePatient(ByVal PtNo As String, ByVal EqCode As String, ByVal RoomCode As Object, ByVal Token As String) As Boolean
            Return Db.Execute("INSERT INTO TV_CALL_QUEUE (PT_NO, EQ_CODE, TRN_SLNO, TOKEN) VALUES (@p0, @p1, @p2, @p3)", PtNo, EqCode, RoomCode, Token) = 1
        End Function

    End Class

End Namespace
