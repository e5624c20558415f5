' Stand-in for System.Data.OleDb (Jet/Access) over SQLite (see README.md): filled in by its own issue.
Namespace Global.System.Data.OleDb
End Namespace
