-- frmSplash's schema upgrade runs this when OBJECT_ID('menu_option2optionset') is NULL.
CREATE TABLE [menu_option2optionset] (
    [option_id] int NOT NULL DEFAULT 0,
    [optionset_id] int NOT NULL DEFAULT 0
);
