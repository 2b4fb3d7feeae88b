''' <summary>
''' Holds the help text for each area of the personal-finance screens, from backups and profiles
''' through accounts, transactions, saving goals and shared trip costs. Every function is
''' independent and keeps no state, so callers may use them in any order and as often as needed,
''' getting a new string each time. Longer texts are built by appending paragraphs to one local
''' string. Paragraphs are split with two vbCrLf pairs for one blank line or three pairs for two
''' blank lines. Any menu path or caption quoted in the text is plain literal text, so it has to be
''' changed here by hand if the screens are renamed.
''' </summary>
Public Class helpall1
    Public Function getbackup() As String
        Dim st As String = "To backup the current copy, click browse, select the desired location and click save."
        ' The doubled vbCrLf leaves one blank line between the backup steps and the restore steps.
        st = st & vbCrLf & vbCrLf
        st = st & "To restore from the backed up copy, select the file from the desired location and click restore."
        Return st
    End Function
    ''' <summary>
    ''' Returns three profile sections, each followed by three line breaks, so two blank lines
    ''' separate them, and ends with a note on regional format.
    ''' </summary>
    Public Function getprofile1() As String
        Dim st As String = "To load the last profile through which this software was run, enter the password in the section titled 'Load Last Used Profile in this computer' and click Load Last Profile."
        st = st & vbCrLf & vbCrLf & vbCrLf
        st = st & "To load any profile, enter the username and password in the 'Load Profile' section. You can also choose to delete the profile from this section."
        st = st & vbCrLf & vbCrLf & vbCrLf
        st = st & "To create a profile, enter the desired username and password and click Add Profile in 'Add Profile' section."
        ' This note follows only two line breaks, so it sits one line closer to the last section
        ' than the sections sit to each other.
        st = st & vbCrLf & vbCrLf & "Please set the format of your reginal settings to English (United States) default if you get profile load error."
        Return st
    End Function
    ''' <summary>
    ''' A single paragraph with no line breaks, returned directly instead of being built up.
    ''' </summary>
    Public Function importprofile() As String
        Return "You can import/merge a profile to the currently logged in profile by selecting the profile that you want to import from the dropdown and providing the password. You can import/merge profiles to have a holistic view of your financial health."
    End Function
    ''' <summary>
    ''' The first sentence ends in a space before the breaks, which shows only as trailing
    ''' whitespace on that line.
    ''' </summary>
    Public Function newaccounts() As String
        Dim st As String = "To add an account, enter the desired username, account id, balance, and click Add. "
        ' The note draws a line between file types: the balance is updated automatically only for
        ' OFX imports, and may not be for other formats.
        st = st & vbCrLf & vbCrLf & vbCrLf & "Note that this balance will change if you decide to import your bank statements to this account. In case of OFX Files, the balance will be auto updated. In case of other files, the balance may not be auto updated."
        Return st
    End Function
    ''' <summary>
    ''' Tells users that an import adds only transactions dated after the account's last updated
    ''' date, so older ones never reach the balance.
    ''' </summary>
    Public Function editaccounts() As String
        Return "Change the details of your account by simply clicking on the detail and entering the new detail. Please note that when you import any statement, only the transactions in the statement which occurred later than the last updated date of the account will be added to the account you are importing into. Other transactions occurring prior to the last updated date will not be reflected in the balance."
    End Function
    ''' <summary>
    ''' Covers picking the account and vendor and adding a vendor that is missing, then explains
    ''' credit against expense.
    ''' </summary>
    Public Function addtransactions() As String
        Dim st As String = "To add a transaction, select the account that the transaction belongs to, select the vendor, and enter the desired amount and the date of transaction. If the vendor is not present, add a vendor by entering the vendor name in the Add Vendor text box and click Add."
        ' States the rule that only expense amounts can be categorised or changed, which the split
        ' and merge help repeats further down.
        st = st & vbCrLf & vbCrLf & vbCrLf & "Note that Credit means the money that you are getting back and Expense  is the money that is going out from your pocket. Therefore, you can only categorize and manipulate expense amounts."
        Return st
    End Function
    ''' <summary>
    ''' A single paragraph covering how category cells and other cells are edited.
    ''' </summary>
    Public Function edittransactions() As String
        Return "Simply double click on the category to change the account and category details. Select the transaction detail and enter the new data to change other details of the account."
    End Function
    ''' <summary>
    ''' Four paragraphs: why to split or merge, how to pick transactions by date range and split
    ''' them, how to merge them, and a closing note that credits are excluded.
    ''' </summary>
    Public Function mergesplittransall1() As String
        Dim st As String = "You can split a transaction to keep a better track of your expenses. Imagine yourself taking out cash from ATM and spending it on three different vendors. On the flip side, you can merge transactions as well. Imagine yourself buying the same item from the same store multiple times and you want to track those transactions as one transaction."
        st = st & vbCrLf & vbCrLf & vbCrLf & "First, you select the transactions by selecting the date range. To Split the transactions, select the transaction you want to split, select or add vendor to which you want to assign the split amount, enter date and confirm split."
        st = st & vbCrLf & vbCrLf & vbCrLf & "To merge transactions, select multiple transactions you want to merge, select or add vendor to which you want to assign the merge amount, enter date and confirm split."
        st = st & vbCrLf & vbCrLf & vbCrLf & "Note that merge or split does not work for credit amounts."
        Return st
    End Function
    ''' <summary>
    ''' Three paragraphs explaining a saving goal with a worked example, pointing to two report menu
    ''' paths quoted as literal text.
    ''' </summary>
    Public Function goalsall1() As String
        Dim st As String = "A Saving Goal is basically a short term saving plan that you create. Plan for the expenses and incomes for the next couple of months. You can then check if you are on track to achieve your Saving goal or how far you have deviated from your Goal."
        ' The menu paths contain a dash character that is stored as written. Copy it exactly if
        ' these strings are compared or edited.
        st = st & vbCrLf & vbCrLf & vbCrLf & "For example, you may create a Saving Goal from January to December in January. In July, based on your expenses between January and July, you can check if you are still on track by going to Reports > Saving Goal – Projected Savings menu."
        st = st & vbCrLf & vbCrLf & vbCrLf & "At December, you can check how far you have deviated from your Goal by going to Reports > Saving Goal – Estimated vs. Actual."
        Return st
    End Function
    ''' <summary>
    ''' Lays out the three-step flow for splitting costs with friends, with each step heading and
    ''' its paragraph given a separate block, followed by where to find the report.
    ''' </summary>
    Public Function getbuddysplitall1() As String
        Dim st As String = "Step 1: Buddy Split – My Friends"
        st = st & vbCrLf & vbCrLf & vbCrLf & "Imagine yourself going on a trip with your friends. At the end of the trip, you want to know who owes what. To be able to do that, all you have to do is add friends and add transactions. "
        st = st & vbCrLf & vbCrLf & vbCrLf & "This window allows you to add friends and this is the first step of the buddy split process. Simply click the cell and enter the friend details."
        st = st & vbCrLf & vbCrLf & vbCrLf & "Step 2: Buddy Split – Add Transactions/Import Transactions"
        st = st & vbCrLf & vbCrLf & vbCrLf & "The second step in this process is to add transactions. You can add transactions by directly creating a transaction or importing the existing transactions. Simply enter the transaction details of who owes whom and you are done."
        st = st & vbCrLf & vbCrLf & vbCrLf & "Step 3: Buddy Split – View Transactions"
        st = st & vbCrLf & vbCrLf & vbCrLf & "The final step in this process is to view who owes what from a holistic view. This window provides you with that view."
        ' The Reports path uses "->" here and ">" in other texts, and each is shown exactly as
        ' written.
        st = st & vbCrLf & vbCrLf & vbCrLf & "To know the amount you owe to each buddy or the amount you will receive, go to Reports -> Buddy Report."
        Return st
    End Function
    ''' <summary>
    ''' Describes a separate automation tool that comes with the application, and the file-naming
    ''' rule its downloads must follow.
    ''' </summary>
    Public Function getjustmimic1() As String

        Dim st As String = "JustMimic is a maco recorder and computer automation software from Example Soft Pvt. Ltd."
        st = st & vbCrLf & vbCrLf & vbCrLf & "You can use JustMimic to automate downloading of bank statements to a specific folder, and the new transactions in ofx and qif files will be automatically processed by SolteVik on startup."
        st = st & vbCrLf & vbCrLf & vbCrLf & "You may also use JustMimic to automate bill payments, stock data download etc. JustMimic encrypts your username and password to your hard drive, so your data and personal details never leaves your computer. You can set the directory of initial download from Tools > Configuration."
        ' Sets the naming rule for downloads: a QIF file is saved as the account name, a hyphen
        ' and the default file name, so file1.qif meant for account1 becomes account1-file1.qif.
        ' OFX files keep their names.
        st = st & vbCrLf & vbCrLf & vbCrLf & "For QIF Files, you must append the account name with the default file name separated by a '-'. For example, if you are downloading file1.qif for importing into account1, please save the file as account1-file1.qif in the same folder. For ofx files, no renaming is necessary. You download the file only once and save it as a mimic in JustMimic. Later you may run the Mimic from JustMimic to automatically open the website, enter your username and password, and download the file with proper filename in the designated folder."
        st = st & vbCrLf & vbCrLf & vbCrLf & "JustMimic is included free with SolteVik, but you must run the software after closing SolteVik. You may also use JustMimic to record other common tasks that you perform regularly, and schedule tasks to be performed at startup as well."
        ' Tells users to start a fresh program instance for each recording and not to reuse one
        ' that is already running.
        st = st & vbCrLf & vbCrLf & vbCrLf & "To record a new mimic for any program, always click on Start > Programs and then the program name to start the program. Even if an instance of the program is running, do not use the open instance of the program."
        st = st & vbCrLf & vbCrLf & vbCrLf & "For example, if you would like to record an online bill payment, click on Start > Program > Browser name to start the browser. Then navigate to the site, enter username, password, pay bill, close the site, and stop recording."
        st = st & vbCrLf & vbCrLf & vbCrLf & "Download JustMimic fom http://www.examplesoft.example. In case you did not receive your free license, please email support@examplesoft.example."
        Return st
    End Function
End Class
