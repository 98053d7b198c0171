' Stand-in for the Jet / ACE OLE DB provider: placeholder, filled by the OleDb stand-in work.
Public Module OleDb
End Module
