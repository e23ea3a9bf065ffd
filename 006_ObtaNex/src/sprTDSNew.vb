''' <summary>
''' Column numbers of the 26Q transaction grid (sprTransDetails), under the names the challan
''' preparation reads them by.
''' </summary>
Public Class sprTDSNew
    Public Enum enumcolTDS
        SrNo = 0
        TransactionDate = 5
        TDSSectionCode = 6
        TaxRate = 7
        TDS = 10
        Surcharge = 11
        EduCess = 12
        ''' <summary>The challan this row is already tagged to; 0 while untagged.</summary>
        DeducteeNatureID = 18
        ''' <summary>Deductee code: "1" for a company.</summary>
        CompanyDeductee = 19
        PANAvailable = 31
    End Enum
End Class
