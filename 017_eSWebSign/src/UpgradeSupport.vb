Option Strict Off
Option Explicit On 


''' <summary>
''' Holds default instances of WebSign and a DAO engine, shared module-wide.
''' </summary>
Module UpgradeSupport
    Friend WebSign_definst As New WebSign
    Friend DAODBEngine_definst As DAO.DBEngine = New DAO.DBEngineClass
End Module
