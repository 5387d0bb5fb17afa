' Prepares the form on load by filling the doctor lookup and reference lists, then loading the
' patients grid with either today's active tokens for the logged-in doctor or every active
' patient, chosen by Mode.
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class PatientHistory
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub PatientHistory_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ShowHideSaveHistoryButton()
        ' A new, empty menu means right-clicking the patient picture shows no items.
        PictureEditPatient.Properties.ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip

        GridViewPatients.OptionsView.ShowAutoFilterRow = True

        FillLookupEdit(LookUpEditDoctor, "Select StaffID, Name, Designation From Staff Order By Name", "StaffID", "Name")

        FillTestNames()
        FillMedicines()
        FillUrduText()
        FillRelationships()

        dtpLabDate.DateTime = Now
        ' The comparison ignores case; any other Mode value lists all active patients.
        If Mode.ToLower = "homepage" Then
            Me.Text = "Doctor Home Page"
            GroupControlPatients.Text = "Today's Patients"
            ' Style 101 gives a date-only string, so the cast drops the time and every token
            ' stamped today matches.
            FillDevexGrid(GridControlPatients, GridViewPatients, "Select VisitID, TokenNumber as Token, Patients.MRN, Patients.Name Patient, Staff.Name Doctor, TokenTimeStamp, VisitType, Status from tokens " _
                        & "Inner Join Staff on tokens.doctorid=staff.staffid inner join Patients on Patients.MRN=tokens.MRN Where Tokens.IsActive=1 And Tokens.doctorid= " & LoginedStaffID & _
                        " And cast(convert(nvarchar, TokenTimeStamp, 101) as datetime) = '" & CStandardDate(Now) & "' Order By VisitID", True, Nothing)
        Else
            FillDevexGrid(GridControlPatients, GridViewPatients, "Select MRN, Name, CNIC, Phone, Age, AgeUnit, Sex" & vbTab & " " _
                     & "From  Patients Where IsActive=1 Order by MRN", True, Nothing)
        End If


    End Sub

End Class
