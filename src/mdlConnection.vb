''' <summary>
''' The shared connection object that frmFullPOS reads its lists through (SQL.GetDataTable): the
''' current company's database.
''' </summary>
Module mdlConnection
    Public SQL As New clsdbConnect("")
End Module
