Option Strict Off
Option Explicit On
' Server types tested by Start.vb's date helpers, numbered as clsServer.svrServerName.
Public Enum SvrType
    sAccess = 0
    sMSSQL = 1
End Enum
