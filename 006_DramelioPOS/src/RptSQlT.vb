''' <summary>
''' Report kinds used to choose the SQL for a POS report.
''' </summary>
Public Enum RptSQlT
    OpenCases
    PaymmentValue
    [Default]
    PaymentTypeReport
End Enum
