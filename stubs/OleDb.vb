' Stand-in for System.Data.OleDb (Jet) over Mono.Data.Sqlite: to be written.
