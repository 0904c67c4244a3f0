Module UpgradeSupport
    ' the DAO engine that get_access_viewdefn reads an Access view's definition through
    Friend DAODBEngine_definst As New DAO.DBEngine
End Module
