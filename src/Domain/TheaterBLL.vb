Imports DataAccessLayer.DatabaseLayer

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>The operation theatre's surgeries, as the note's surgery mode reads them.</summary>
    Public Class TheaterBLL

        ''' <summary>
        ''' The columns of the surgery list. The page parses SURGERYDATE, starttime and endtime
        ''' with "dd/MM/yyyy hh:mm:ss tt"; a time not recorded is "".
        ''' </summary>
        Friend Const SurgeryListColumns As String =
            "s.sr_code, s.sr_slno, s.surgdesc, COALESCE(d.doc_name, '') AS doname, " &
            "to_char(s.srd_date, 'DD/MM/YYYY HH12:MI:SS AM') AS surgerydate, " &
            "COALESCE(to_char(s.start_time, 'DD/MM/YYYY HH12:MI:SS AM'), '') AS starttime, " &
            "COALESCE(to_char(s.end_time, 'DD/MM/YYYY HH12:MI:SS AM'), '') AS endtime, " &
            "COALESCE(to_char(s.end_time - s.start_time, 'HH24:MI'), '') AS duration " &
            "FROM surgeries s LEFT JOIN doctors d ON d.do_code = s.do_code "

        ''' <summary>The patient's surgeries in the hospital, oldest first.</summary>
        Public Function GetSurgeryLists(ByVal hoCode As String, ByVal ptNo As String) As DataTable
            Return DataHelper.GetDataTable("SELECT " & SurgeryListColumns & "WHERE s.ho_code = @ho AND s.pt_no = @pt ORDER BY s.srd_date, s.sr_slno",
                                           "ho", hoCode, "pt", ptNo)
        End Function

        ''' <summary>The surgery's date (SRD_DATE) with a row for each of its anaesthesia types (DO_CODE, DOC_NAME).</summary>
        Public Function GetSurgeryInfo(ByVal surgeryNo As String) As DataTable
            Return DataHelper.GetDataTable("SELECT s.srd_date, a.as_code AS do_code, t.as_desc AS doc_name FROM surgeries s " &
                                           "LEFT JOIN surgery_anaesthesia a ON a.sr_slno = s.sr_slno LEFT JOIN anaesthesia_types t ON t.as_code = a.as_code " &
                                           "WHERE s.sr_slno = @sr ORDER BY t.as_desc", "sr", CInt(Val(surgeryNo)))
        End Function

        ''' <summary>
        ''' The team recorded for the surgery: EmpType (SR surgeon, AN anaesthesiologist, SN scrub
        ''' nurse, CN circulating nurse), SurgenType (CHEIFSURG, ASTSURG, ANAS, NONE), DO_CODE, DOC_NAME.
        ''' </summary>
        Public Function GetCompletedSurgeryDetails(ByVal hoCode As String, ByVal surgeryNo As String) As DataTable
            Return DataHelper.GetDataTable("SELECT t.emptype, t.surgentype, t.do_code, d.doc_name FROM surgery_team t JOIN doctors d ON d.do_code = t.do_code " &
                                           "WHERE t.ho_code = @ho AND t.sr_slno = @sr ORDER BY d.doc_name", "ho", hoCode, "sr", CInt(Val(surgeryNo)))
        End Function

    End Class

End Namespace
