''' <summary>
''' Three values: Unix or Windows directory layout, or Unknown otherwise.
''' </summary>
Public Enum FtpDirectoryFormat
    Unix
    Windows
    Unknown
End Enum
