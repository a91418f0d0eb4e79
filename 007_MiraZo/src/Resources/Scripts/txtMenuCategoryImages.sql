-- frmSplash's schema upgrade runs this when OBJECT_ID('menu_category_images') is NULL.
CREATE TABLE [menu_category_images] (
    [cat_id] int NOT NULL DEFAULT 0,
    [picture] varbinary(max) NULL
);
