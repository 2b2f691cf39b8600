Namespace Common
''' <summary>
''' 参照フォルダ
''' </summary>
Public Enum DalrivoWlaReferenceLocation
    ''' <summary>
    ''' LocalFolder is 0, so an unset location reads as the local folder.
    ''' </summary>
    LocalFolder = 0
    FtpServer = 1
End Enum
End Namespace
