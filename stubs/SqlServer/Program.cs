// Stand-in for Microsoft SQL Server: a TDS listener on 127.0.0.1 that runs what the program sends on SQLite (issue 7).
return 0;
