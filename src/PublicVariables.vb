''' <summary>
''' Settings and state shared by every form for the whole run, with no locking. pblConnectionObject
''' is one shared connection: each user opens it and closes it again, so it must be closed before
''' another form calls Open. pblOtherDebtActID is also listed among Credit accounts.
''' pblConfigTypeLen is a fixed length for configuration type values.
''' </summary>
Module PublicVariables

    'Other public variables
    'String that determines valid characters for Names
    Friend Const pblNameExclChars As String = "`~!@#$%^&*()=+[{]}\|;:,<.>/?""" '29 characters
    'String that determines valid characters for the Password
    Friend Const pblPassExclChars As String = "`~!@#$%^&*()=+[{]}\|;:,<.>/?"" '"  '31 characters
    'Variable for the application accounting period
    Friend pblPeriods() As String
    'Public variable for the version name
    Friend pblVersionName As String
    'Database Connection Object
    Friend pblConnectionObject As OleDb.OleDbConnection
    'Public variables for special accounts
    Friend pblReceivablesActID As Integer, pblOtherDebtActID As Integer, _
            pblCashActID As Integer
    'Public variables for special categories
    Friend pblIncomeCatID As Integer, pblLoanCatID As Integer, _
            pblDebtPayCatID As Integer, pblFreeCatID As Integer, _
            pblChkDelActID As Integer, pblCrdDelActID As Integer, _
            pblArchiveCatID As Integer
    'Variable for the Config DB file
    Friend pblConfigFile As String
    'Variable for the UserConfig DB file
    Friend pblUsrConfigFile As String
    'Variables for Configuration Types
    Friend Const pblConfigTypeLen As Integer = 16
    'Variable for the directory and filename of the blank database file used
    Friend pblBlankDBFile As String
    'Variable storing the path to the application files containing graphics, databases, etc.
    Friend pblSupportPath As String
    'Variable to keep track of whether there are unsaved changes in the data
    Friend pblChanges As Boolean
    'Variable to determine whether the user wants to be warned if transactions will result in negative account balances
    Friend pblWarnNegExp As Boolean
    'Public variable to hold amount of cash available to the user
    Friend pblCash As Decimal
    'Public variable to hold the amount of early income
    Friend pblEarlyInc As Decimal
    'Public variables for Transaction Search Form
    Friend pblTransFrom As Integer, pblTransTo As Integer, pblDateFrom As Date, _
            pblDateTo As Date, pblDesc As String, _
            pblAmtFrom As Decimal, pblAmtTo As Decimal, pblTrck As String, _
            pblTransAcct As Integer, pblTransAcctNm As String, pblTransType As String
    'Public variable to determine if merging Deposit To accounts is enabled
    Friend pblAllot As Boolean

End Module

''' <summary>Levels of the settings file records (see PublicRoutines.ReadSettingsFile).</summary>
Enum SettingsTypeConstant
    POSTCOUNTER = 3
End Enum
