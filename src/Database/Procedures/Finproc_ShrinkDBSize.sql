-- Finproc_ShrinkDBSize (@DBName NVARCHAR(20)): called once at start-up on a network install
-- (mdiMain.vb). On SQL Server it shrinks the database files. A SQLite file has no log file to
-- shrink, and VACUUM cannot run inside the transaction a procedure runs in, so the procedure
-- only frees the memory the connection holds for cached pages. It changes no data and adds no
-- table to the file.
PRAGMA shrink_memory;
