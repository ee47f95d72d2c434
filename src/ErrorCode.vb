''' <summary>
''' The numbers name the error_message_N resources of the language dictionaries.
''' </summary>
Public Enum ErrorCode
    ArbitraryError = 1
    DatasourceError = 2
    InvalidParameters = 3
    InsufficientPermissions = 4
    FileNotFound = 5
    TooManyFiles = 6
    InvalidDomain = 7
    DirectoryTreeLocked = 8
    UrlNotFound = 9
    NoScannersFound = 10
    NoInternetConnection = 11
    MaximumUploadSizeExceeded = 12
    InvalidLoginData = 13
    InsufficientStorageSpace = 14
    DiskFull = 15
End Enum
