''' <summary>
''' The tutorial tab MDIMain opens at start (unless Options turns it off) and from the Help menu:
''' a short guide to the main menu.
''' </summary>
Public Class HelpTutorial

    ''' <summary>
    ''' The guide is rebuilt from the array below on every Load. Changing the tutorial means editing
    ''' these strings, and nothing in the code ties the menu paths they name to the actual ribbon
    ''' items.
    ''' </summary>
    Private Sub HelpTutorial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' String.Join puts vbCrLf between elements, so each string becomes one line and each empty
        ' string becomes a blank line between sections. Two leading spaces indent the entries
        ' under a heading. Inside a literal, a doubled quote yields one quote mark, so ""...""
        ' displays as "...".
        txtTutorial.Text = String.Join(vbCrLf, New String() { _
            "How to use Melderex", _
            "", _
            "The main menu at the top has three pages: Home, Reports and Tools. Each page holds groups of items; click an item to open its screen as a tab in the main window. If the tab is already open, it is brought to the front.", _
            "", _
            "Getting started", _
            "  1. Tools > Settings > Options: enter your business title, address, licence number, invoice terms and the business category (General Store or Pharmacy). Here you also turn the login screen, this tutorial and the stock alerts on or off.", _
            "  2. Home > Inventory > Products Manager: add your products. The ""..."" buttons beside Company, Category and Unit open small lists where you add or delete entries. For a pharmacy, give the pack quantity as AxB (for example 10x1), the loose and pack sale prices, the formulation and the shelf.", _
            "  3. Home > Contacts: Customers Manager and Suppliers Manager hold the people you sell to and buy from.", _
            "", _
            "Home", _
            "  Sales: New Sale (scan a barcode or pick a product, set the quantity, Add, then Save or Save & Print; Ctrl+F in a product box searches), Sales Register and Sales Returns Register (double-click a bill to see it), Recovery (payments received from customers).", _
            "  Purchases: New Purchase Bill (stock bought from a supplier, with batch and expiry for medicines), Purchase Register, Purchase Return, Supplier Payments.", _
            "  Inventory: Products Manager and Find Item (look up stock). Labels: Print Barcodes (General Store only).", _
            "  Accounts: Expense Manager (daily and monthly expenses), View Accounts (cash in hand, bank, payables, receivables) and Transfer Cash.", _
            "  Clinic: Issue Token, Patients, Patient History and Doctor Home Page.", _
            "", _
            "Reports", _
            "  Revenue: sale-wise, daily, monthly and yearly revenue, and the Sales Graph. Expenses: daily and monthly expenses. Stock: Low Stock, Expiry and Inventory reports. Balances: customer and supplier balances and View Transactions. Most reports can be exported to Excel.", _
            "", _
            "Tools", _
            "  Settings: Options, Logins Manager (users who may log in, as Admin or Sales Person), Hospital Info and Designations. A Sales Person does not see the Reports page, Settings or Database Backup.", _
            "  Database Backup: Backup Database and Restore Database copy the data file.", _
            "  Help: this Help Tutorial and About Melderex.", _
            "  Session: Logout returns to the login screen; Exit closes the program."})
        ' A start of 0 and a length of 0 put the caret at the very beginning with nothing
        ' selected, so the guide opens at its first line without highlighted text.
        txtTutorial.Select(0, 0)
    End Sub
End Class
