Namespace Cylaza.Mediware.CAS.Core

    Public Class InPatientBLL

        ' The admission, patient, doctor and room of the in-patient number
        Public Function GetInPatientInfo(ByVal sIpNo As String) As DataTable
            ' Age is split into whole years, months and days of age(current_date, dob): born
            ' 2024-03-10 and seen 2026-12-16 gives 2, 9 and 6. The inner join needs a patient row,
            ' while a missing doctor or room only leaves those columns null; an unknown number
            ' returns an empty table.
            Return GetDataTable("SELECT a.do_code AS DoCode, a.admit_date AS AdmitDate, p.gender AS Gender," &
                " date_part('year', age(current_date, p.dob))::int AS YearAge," &
                " date_part('month', age(current_date, p.dob))::int AS MonthAge," &
                " date_part('day', age(current_date, p.dob))::int AS DayAge," &
                " p.pt_name AS PatientName, r.nursing_station AS NursingStation, a.bed_no AS BedNo," &
                " d.doc_name AS DoctorName, r.room_type AS RoomType, r.rmc_desc AS RMC_DESC" &
                " FROM admissions a JOIN patients p ON p.pt_no = a.pt_no" &
                " LEFT JOIN doctors d ON d.do_code = a.do_code LEFT JOIN rooms r ON r.rm_code = a.rm_code" &
                " WHERE a.ip_no = @p0", sIpNo)
        End Function

    End Class

End Namespace
