CREATE TABLE [dbo].[SampleTable] (
    [SampleID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SampleData] nvarchar(50) NULL,
    [MoreSampleData] nvarchar(50) NULL
);
