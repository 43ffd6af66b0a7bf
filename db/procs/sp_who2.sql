-- sp_who2: the sessions of the server. The stand-in has one session, this connection: its database and its
-- Application Name as ProgramName.
SELECT 1 AS SPID, 'RUNNABLE' AS Status, '' AS LOGIN, '' AS HostName, '  .' AS BlkBy, DB_NAME() AS DBName,
       'SELECT' AS Command, 0 AS CPUTime, 0 AS DiskIO, '' AS LastBatch, APP_NAME() AS ProgramName, 1 AS SPID_1, 0 AS REQUESTID
