' Drives the patient history form's tab headers, its save button and an OPD report preview. Each
' Blink method flips a per-tab Boolean flag on every call, so repeated calls alternate a tab
' header between its maroon title and blanks while the tab's condition holds. Changing the
' selected tab sets the save button's visibility and caption. The report button fills a DSToken
' dataset through FillOPDDataset with tables for the visit in SelectedVisitID, then binds it to
' XtraReportOPDForm and previews it.
Imports DevExpress.XtraReports.UI

Partial Public Class PatientHistory
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub BlinkTabPageAllergies()
        ' Any one of the three allergy boxes holding non-whitespace text starts the blinking; if
        ' all are blank, the header is reset to its title in black and the flag is left as it was.
        If (txtDustAllergy.Text.Trim <> String.Empty) Or (txtGeneralAllergy.Text.Trim <> String.Empty) Or (txtFoodAllergy.Text.Trim <> String.Empty) Then
            If bTimerFlagAllergies = True Then
                XtraTabPageAllergies.Text = "Allergies"
                XtraTabPageAllergies.Appearance.Header.ForeColor = Drawing.Color.Maroon
                bTimerFlagAllergies = False
            Else
                ' The nine spaces match the nine characters of "Allergies", so the header keeps
                ' the same character count while blanked.
                XtraTabPageAllergies.Text = StrDup(9, " ")
                bTimerFlagAllergies = True
            End If
        Else
            XtraTabPageAllergies.Text = "Allergies"
            XtraTabPageAllergies.Appearance.Header.ForeColor = Drawing.Color.Black
        End If
    End Sub

    Public Sub BlinkTabPagePrevMedicine()

        If txtPrevMedicineHistory.Text.Trim <> String.Empty Then
            If bTimerFlagPrevMedicine = True Then
                XtraTabPagePrevMedicine.Text = "Prev. Medicine"
                XtraTabPagePrevMedicine.Appearance.Header.ForeColor = Drawing.Color.Maroon
                bTimerFlagPrevMedicine = False
            Else
                ' Fourteen spaces match the length of "Prev. Medicine".
                XtraTabPagePrevMedicine.Text = StrDup(14, " ")
                bTimerFlagPrevMedicine = True
            End If
        Else
            XtraTabPagePrevMedicine.Text = "Prev. Medicine"
            XtraTabPagePrevMedicine.Appearance.Header.ForeColor = Drawing.Color.Black
        End If

    End Sub


    Public Sub BlinkTabPageConsent()

        ' With no visit type set, the header is left untouched, so it can stay blank if it was
        ' mid-blink.
        If SelectedVisitType IsNot Nothing Then
            ' Blinks only for an unsigned consent on an indoor visit; ToLower makes the match
            ' case-insensitive, so "Indoor" also matches.
            If chkSigned.Checked = False And SelectedVisitType.ToLower.Contains("indoor") = True Then

                If bTimerFlagConsentForm = True Then
                    XtraTabPageConsentForm.Text = "Consent Form"
                    XtraTabPageConsentForm.Appearance.Header.ForeColor = Drawing.Color.Maroon
                    bTimerFlagConsentForm = False
                Else
                    XtraTabPageConsentForm.Text = StrDup(12, " ")
                    bTimerFlagConsentForm = True
                End If


            Else
                XtraTabPageConsentForm.Text = "Consent Form"
                XtraTabPageConsentForm.Appearance.Header.ForeColor = Drawing.Color.Black
            End If

        End If

    End Sub

    Private Sub XtraTabControlPatientHistory_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabControlPatientHistory.SelectedPageChanged

        ShowHideSaveHistoryButton()

    End Sub

    Public Sub ShowHideSaveHistoryButton()

        ' Tab pages are compared by reference, and any tab not listed here hides the button.
        If XtraTabControlPatientHistory.SelectedTabPage Is XtraTabPageHistory Then
            btnSavePatientHistory.Visible = True
            btnSavePatientHistory.Text = "Save Patient History"

        ElseIf XtraTabControlPatientHistory.SelectedTabPage Is XtraTabPageAllergies Then
            btnSavePatientHistory.Visible = True
            btnSavePatientHistory.Text = "Save Patient Allergies"

        ElseIf XtraTabControlPatientHistory.SelectedTabPage Is XtraTabPagePrevMedicine Then
            btnSavePatientHistory.Visible = True
            btnSavePatientHistory.Text = "Save Patient Prev. Medicines"

        Else
            btnSavePatientHistory.Visible = False
        End If

    End Sub



    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click

        Dim RptDS As New DSToken()
        ' If loading fails, the error is shown in a message box and the preview still opens with
        ' whatever tables were filled.
        FillOPDDataset(RptDS)

        Dim o As New XtraReportOPDForm
        o.DataSource = RptDS
        o.ShowPreview()


    End Sub


    Public Sub FillOPDDataset(ByRef DS As DataSet)

        Dim cnn As New DBConn
        Dim SQLcode As String = ""

        Try
            ' All five queries share this one connection; Finally closes it whether or not a query
            ' fails.
            cnn.Open()

            ' Only the first HospitalInfo row is loaded for the report header.
            SQLcode = "Select top 1 * From  HospitalInfo"
            cnn.FillDataSet(DS, "HospitalInfo", SQLcode)

            SQLcode = "Select VisitID, TokenNumber, TokenTimeStamp, T.MRN, P.Name Patient, Age, AgeUnit, Sex, P.Phone, DoctorFee, S.Name Doctor, Designation "
            ' Inner joins drop the token row if its patient or doctor record is missing, leaving
            ' the Tokens table empty for that visit.
            SQLcode = SQLcode & "From Tokens T Inner Join Patients P on P.MRN=T.MRN Inner Join Staff S on S.StaffID=T.DoctorID Where VisitID=" & SelectedVisitID.ToString
            cnn.FillDataSet(DS, "Tokens", SQLcode)

            ' A visit can have several treatment rows; each is loaded with its Urdu text.
            SQLcode = "Select Medicine, UrduText From  Treatment  Where VisitID=" & SelectedVisitID
            cnn.FillDataSet(DS, "Treatment", SQLcode)

            SQLcode = "Select ProvincialDiagnosis, FinalDiagnosis From  Diagnosis Where VisitID=" & SelectedVisitID
            cnn.FillDataSet(DS, "Diagnosis", SQLcode)

            SQLcode = "Select TestName, TestNotes From  Investigation Where VisitID=" & SelectedVisitID
            cnn.FillDataSet(DS, "Investigation", SQLcode)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cnn.Close()
        End Try


    End Sub


End Class
