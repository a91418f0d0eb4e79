-- frmSplash's schema upgrade runs this when OBJECT_ID('menu_subitems_images') is NULL.
CREATE TABLE [menu_subitems_images] (
    [item_id] int NOT NULL DEFAULT 0,
    [picture] varbinary(max) NULL
);
