' Stand-in for Microsoft's SQL Server Compact (System.Data.SqlServerCe), which has no Linux build: to be written.
