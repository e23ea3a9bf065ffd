' Declares the form's validation and change-tracking flags, a file path, and enums that give named
' grid columns their zero-based index, so cells can be read by name instead of by number.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm15GSupplement
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

#Region "Variable Declaration"

    Public blnValidateButtonClick As Boolean
    Dim blnCheckXMLFileForValidation As Boolean

    ''' <summary>
    ''' Shared, so one validity result and its error text are held for every instance of this form,
    ''' not per open window.
    ''' </summary>
    Private Shared blnValid As Boolean
    Private Shared strErrDetails As String
    Dim blnFormChange As Boolean

    Dim filePath As String


#End Region

    ' Grid columns of the basic-details and income-details sheets, in the designer's column order.
    Private Enum EBasicDetails
        ID = 0
        AckNo = 1
        SeqNo = 2
        UIN = 3
        OriginalName = 4
        PAN = 5
        StatusCode = 6
        ''' <summary>
        ''' Values are column positions, and 7, 8, 17 and 19 are skipped, so columns at those
        ''' positions have no name here.
        ''' </summary>
        ResidentialCode = 9
        Period = 10
        Flat = 11
        Road = 12
        Premises = 13
        Area = 14
        Town = 15
        PinCode = 16
        State = 18
        Email = 20
        STD = 21
        LandlineNo = 22
        MobileNo = 23
        StatusForAssessee = 24
        LatestAssessedYear = 25
        EstimatedIncome = 26
        PreviousFYIncome = 27
        Total15G = 28
        AggregateIncome = 29
        DeclarationDate = 30
        AmountOfIncomePaid = 31
        DepositCreditDate = 32
        RowStatus = 0
    End Enum
    ''' <summary>
    ''' Income-details grid indices run without gaps from 0 to 6.
    ''' </summary>
    Private Enum EIncomeDetails
        ID = 0
        UIN = 1
        AssesseeName = 2
        IDNo = 3
        SCNatureOfIncome = 4
        NatureOfIncome = 5
        AmountOfIncome = 6
    End Enum
    Private Enum EIDDetails
        ID = 0
    End Enum
End Class
