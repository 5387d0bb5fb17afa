''' <summary>
''' Turns a numeric audit-journal ID into a fixed, readable label for the logged action, covering
''' cash and credit sales, purchases, accounts, roles, inventory, stock adjustment and cash
''' movements. The single shared function is a lookup with no state, so it can be called from
''' anywhere without an instance.
''' </summary>
Public Class Auditing
    Public Shared Function GetCommand(ByVal AuditJournalID As Integer, ByVal EventParams As String) As String
        ' Each matched ID returns exactly one constant label, e.g. an AuditJournalID of 23 yields
        ' "Finalize Credit Sale" whatever EventParams holds.
        Select Case AuditJournalID
            Case 1 : Return "Initiated Cash Sale"
            Case 2 : Return "Finalized Cash Sale"
            Case 3 : Return "Suspended Cash Sale"
            Case 4 : Return "Reload Suspended Cash Sale"
            Case 5 : Return "Reprint Cash Sale"
            Case 6 : Return "View Cash Sale"
            Case 7 : Return "Loaded Cash Sales Report"
            Case 8 : Return "Clear Cash Sale Transactions"
            Case 9 : Return "Logout"
            Case 10 : Return "Open File"
            Case 11 : Return "Create Account"
            Case 12 : Return "Update Account"
            Case 13 : Return "Delete Account"
            Case 14 : Return "Create Role"
            Case 15 : Return "Update Role"
            Case 16 : Return "Delete Role"
            Case 17 : Return "Loaded Quick Access"
            Case 18 : Return "Create Inventory Entity"
            Case 19 : Return "Update Inventory Entity"
            Case 20 : Return "Delete Inventory Entity"
            Case 21 : Return "Update Misc Item"
            Case 22 : Return "Initiated Credit Sale"
            Case 23 : Return "Finalize Credit Sale"
            Case 24 : Return "Suspend Credit Sale"
            Case 25 : Return "Reload Suspended Credit Sale"
            Case 26 : Return "Reprint Credit Sale"
            Case 27 : Return "View Credit Sale"
            Case 28 : Return "Loaded Credit Sales Report"
            Case 29 : Return "Clear Credit Sale transactions"
            Case 30 : Return "Initiated Purchase"
            Case 31 : Return "Finalize Purchase"
            Case 32 : Return "Suspend Purchase"
            Case 33 : Return "Reload Suspended Purchase"
            Case 34 : Return "Reprint Purchase"
            Case 35 : Return "View Purchase"
            Case 36 : Return "Loaded Purchases Report"
            Case 37 : Return "Clear Purchase transactions"
            Case 38 : Return "Stock Adjustment"
            ' IDs 39 through 44 have no case here, so they drop to the Else branch like any other
            ' unmatched value.
            Case 45 : Return "Account Collaboration"
            Case 46 : Return "Bank Inbound"
            Case 47 : Return "Bank Outbound"
            Case 48 : Return "Petty Cash Inbound"
            Case 49 : Return "Petty Cash Outbound"
            Case 50 : Return "Manual Inbound"
            ' Unmatched IDs, including zero and negatives, return an empty string rather than
            ' raising, so an empty result means the ID was not recognised.
            Case Else : Return ""
        End Select
    End Function
End Class
