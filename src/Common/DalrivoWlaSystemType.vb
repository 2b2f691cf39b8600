' System types numbered 0 to 2; Standalone is the default value.
Namespace Common
Public Enum DalrivoWlaSystemType
    Standalone=0

    ClientServer=1

    Web =2
End Enum
End Namespace
