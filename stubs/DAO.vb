' Plain stand-in for DAO, a COM database engine that is not to be had here. UpgradeSupport.vb only
' creates one engine object; nothing calls into it.
Namespace Global.DAO
    Public Interface DBEngine
    End Interface

    Public Class DBEngineClass
        Implements DBEngine
    End Class
End Namespace
