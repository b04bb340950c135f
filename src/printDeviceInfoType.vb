''' <summary>
''' Page size and margins handed to PrintLocalReport; each value carries its unit, such as "0.5in".
''' A blank OutputFormat keeps the Letter defaults.
''' </summary>
Public Structure printDeviceInfoType
    Public OutputFormat As String
    Public PageWidth As String
    Public PageHeight As String
    Public MarginTop As String
    Public MarginLeft As String
    Public MarginRight As String
    Public MarginBottom As String
End Structure
