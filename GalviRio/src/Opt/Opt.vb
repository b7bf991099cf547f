Namespace Opt
    ''' <summary>
    ''' Module members are shared across the whole process, so each value here is one global setting
    ''' that any code can read or overwrite at run time; the initializers are only the starting
    ''' defaults.
    ''' </summary>
    Module CreditCard      'CredCD
        Public APIloginID As String = ""
        Public TransactionKey As String = ""
        Public PostURL As String = ""
        Public UseQUAVOLOR_TestAccount As Boolean = False
        Public TestMode As Boolean = False
        Public UseAlternateAccount As Boolean = False
        ''' <summary>
        ''' The Alternate login, key and URL form a second set beside the primary three; they are
        ''' separate fields, and nothing in this module switches between the two sets.
        ''' </summary>
        Public AlternateAPIlogin As String = ""
        Public AlternateTransactionKey As String = ""
        Public AlternatePostURL As String = ""
    End Module

    Namespace Patron
        Module Options        'PatOpt

            Public Enum PasswordTypes
                Numeric
                Alpha
            End Enum
            Public Enum ErrorMessageTypes
                Specific
                Generic
            End Enum
            Public Enum ShowNames
                None
                FullName
                FirstNameOnly
            End Enum
            ''' <summary>
            ''' With two members, None has the value 0 and Limited has the value 1.
            ''' </summary>
            Public Enum FineAllowedTypes
                None
                Limited

            End Enum

            Public CanEnterID As Boolean = True

            Public CanEnterItem As Boolean = True
            Public PasswordRequired As Boolean = False

            Public ShowName As ShowNames = ShowNames.FirstNameOnly
            Public PasswordType As PasswordTypes = PasswordTypes.Numeric


            Public ErrorMessageType As ErrorMessageTypes = ErrorMessageTypes.Specific
            Public FineEnabled As Boolean = True
            Public FineDetails As Boolean = True
            ''' <summary>
            ''' This field has no initializer, so it starts as None, the enum's zero member, until
            ''' something assigns it.
            ''' </summary>
            Public FineAllowed As FineAllowedTypes
            ''' <summary>
            ''' This starts at 0.0 because no initializer is given.
            ''' </summary>
            Public FineLimit As Double
            Public AssociatedItems As Boolean = False
            Public HoldsNotify As Boolean = True
            Public BlockOverdue As Boolean = False
            Public CheckInButtonMain As Boolean = False
            Public MyAcctButton As Boolean = False
            ''' <summary>
            ''' This starts at 0 without an initializer, and this code fixes no unit for it.
            ''' </summary>
            Public ErrorMessageTimeout As Integer
        End Module
    End Namespace

    Module MediaFees
        ''' <summary>
        ''' The list is created once, when the module is first used; entries added anywhere stay for
        ''' the life of the process and are seen by every reader.
        ''' </summary>
        Public Fees As New List(Of MediaFee)
        Public Enabled As Boolean = False
        ''' <summary>
        ''' Each entry holds four strings; Price is kept as text, so numeric use needs a conversion
        ''' first.
        ''' </summary>
        Public Class MediaFee
            Public Lookin As String
            Public Find As String
            Public Price As String
            Public Comment As String

        End Class

    End Module

    Module Payment
        Public CoinEnabled As Boolean = False          'Paycoinenable
        Public CreditCardEnabled As Boolean = False
        Public DonateButtonEnabled As Boolean = True

    End Module

    Module CaseOpener                   'Case OpenerButtons
        Public DuringCheckOut As Boolean = False
        Public AfterPayment As Boolean = False
        Public Always As Boolean = False
    End Module

    Module Desensitizer           'Desensitizer
        Public NoDesensitizer As Boolean = False
        Public DoublePass As Boolean = False
        Public RequireTwoBarcodeScans As Boolean = False
        Public ShortSequence As Boolean = False

    End Module

    Module Statistics
        Public Email1 As String = ""
        Public email2 As String = ""
    End Module

    Module Barcode
        Public PatronIDvalidationEnable As Boolean = True
        ''' <summary>
        ''' The prefix defaults are the strings "2" for patrons and "3" for items, stored as text
        ''' rather than numbers.
        ''' </summary>
        Public PatronIDprefix As String = "2"
        Public PatronIDshowerr As Boolean = False
        Public ItemIDvalidationEnable As Boolean = True
        Public ItemIDprefix As String = "3"
        Public ItemIDshowerr As Boolean = False
        Public DemoItems As Boolean = False

    End Module
End Namespace
