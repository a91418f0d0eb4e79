-- frmSplash's schema upgrade runs this when OBJECT_ID('reportNames') is NULL.
CREATE TABLE [reportNames] (
    [report_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [report_name] varchar(255) NOT NULL DEFAULT ''
);
