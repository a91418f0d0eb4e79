-- The payment database that 015 GalleTia (the API) and 001 ObtaDor (the payment server's data layer) share:
-- the card-processing queue, the API call queue and its responses, and the finished transactions.
-- The columns are those the two parts' SQL uses.
CREATE TABLE [dbo].[queue_proc] (
    [proc_id] [int] IDENTITY(1,1) NOT NULL,
    [action] [varchar](1) NOT NULL,
    [terminal_num] [varchar](50) NULL,
    [card_num] [varchar](max) NULL,
    [expiry] [varchar](max) NULL,
    [track] [varchar](max) NULL,
    [amount] [decimal](18, 2) NOT NULL DEFAULT ((0)),
    [card_holder] [varchar](100) NULL,
    [manual] [int] NOT NULL DEFAULT ((0)),
    [zip_code] [varchar](20) NULL,
    [street_address] [varchar](200) NULL,
    [cvv] [varchar](max) NULL,
    [status] [varchar](1) NOT NULL DEFAULT ('O'),
    [skey] [varchar](max) NULL,
    [proc_term] [varchar](50) NULL,
    [auto_offline] [varchar](1) NULL,
    [date_added] [datetime] NOT NULL DEFAULT (getdate()),
    CONSTRAINT [PK_queue_proc] PRIMARY KEY CLUSTERED ([proc_id] ASC)
) ON [PRIMARY]
GO
CREATE TABLE [dbo].[queue_api] (
    [api_id] [int] IDENTITY(1,1) NOT NULL,
    [terminal_num] [varchar](50) NULL,
    [type] [varchar](1) NOT NULL DEFAULT ('C'),
    [amount] [decimal](18, 2) NOT NULL DEFAULT ((0)),
    [invoice] [varchar](50) NULL,
    [offline] [int] NOT NULL DEFAULT ((0)),
    [auto_offline] [varchar](1) NOT NULL DEFAULT ('N'),
    [trans_id] [varchar](50) NULL,
    [status] [varchar](1) NOT NULL DEFAULT ('O'),
    [check_alive] [int] NOT NULL DEFAULT ((0)),
    [date_added] [datetime] NOT NULL DEFAULT (getdate()),
    CONSTRAINT [PK_queue_api] PRIMARY KEY CLUSTERED ([api_id] ASC)
) ON [PRIMARY]
GO
CREATE TABLE [dbo].[queue_api_response] (
    [response_id] [int] IDENTITY(1,1) NOT NULL,
    [api_id] [int] NOT NULL,
    [pk_id] [int] NULL,
    -- ObtaDor writes the response's trans row as pk_id; GalleTia reads it as trans_id.
    [trans_id] AS ([pk_id]),
    [status] [varchar](1) NOT NULL DEFAULT ('O'),
    [date_added] [datetime] NOT NULL DEFAULT (getdate()),
    CONSTRAINT [PK_queue_api_response] PRIMARY KEY CLUSTERED ([response_id] ASC)
) ON [PRIMARY]
GO
CREATE TABLE [dbo].[trans] (
    [trans_id] [int] IDENTITY(1,1) NOT NULL,
    [status] [varchar](50) NULL,
    [response] [varchar](max) NULL,
    [card_holder] [varchar](100) NULL,
    [acct_num] [varchar](50) NULL,
    [exp_date] [varchar](10) NULL,
    [card_type] [varchar](50) NULL,
    [tran_type] [varchar](50) NULL,
    [auth] [varchar](50) NULL,
    [amount] [decimal](18, 2) NOT NULL DEFAULT ((0)),
    [reference] [varchar](100) NULL,
    [date] [varchar](14) NULL,
    [invoice] [varchar](50) NULL,
    [manual] [varchar](1) NOT NULL DEFAULT ('N'),
    [pcc_trans_id] [varchar](50) NULL,
    [credit_term] [varchar](50) NULL,
    [last4] [varchar](4) NULL,
    CONSTRAINT [PK_trans] PRIMARY KEY CLUSTERED ([trans_id] ASC)
) ON [PRIMARY]
GO
CREATE TABLE [dbo].[trans_sk] (
    [trans_id] [int] NOT NULL,
    [sk] [varchar](max) NOT NULL,
    CONSTRAINT [PK_trans_sk] PRIMARY KEY CLUSTERED ([trans_id] ASC)
) ON [PRIMARY]
GO
