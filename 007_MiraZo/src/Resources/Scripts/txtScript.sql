-- MiraZo database schema: the text of frmConnection.txtScript, run by "Create Database" as one batch
-- (one SqlCommand, no GO) on the new, empty database. It creates the tables only. frmSplash's upgrade
-- then runs on it unchanged at the first start: it adds the columns it probes for with COL_LENGTH
-- (settings_pos.db_version, menu_items.printer3, ...), creates menu_category_images,
-- menu_subitems_images, menu_option2optionset and reportNames from its own scripts
-- (Resources/Scripts/txt*.sql), and seeds menu_price_levels, so none of those are here.
-- menu_items.taxable is already varchar(2): the upgrade converts it only while it is char.
-- menu_items.color is here too: the upgrade updates that column before it adds it when missing.
-- Settings are stored as text ('Y'/'N', numbers as digits), as Query.UpdateSetting writes them.
-- Encrypted columns (ENCRYPTBYPASSPHRASE) are varbinary(max).
-- The card-payment queue tables (queue_api, queue_api_response, queue_proc, trans, trans_sk) are
-- not here: they live in the payment database.

CREATE TABLE [menu_ingredients] (
    [ingredient_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ingredient_name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [accounts] (
    [account_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [account_balance] decimal(18,2) NOT NULL DEFAULT 0,
    [account_name] varchar(255) NOT NULL DEFAULT '',
    [customer_id] int NOT NULL DEFAULT 0,
    [date] varchar(50) NOT NULL DEFAULT ''
);

CREATE TABLE [accounts_order2account] (
    [account_id] int NOT NULL DEFAULT 0,
    [eod_status] varchar(255) NOT NULL DEFAULT 'O',
    [invoice_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [accounts_payment2account] (
    [account_id] int NOT NULL DEFAULT 0,
    [invoice_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [accounts_payments] (
    [account_id] int NOT NULL DEFAULT 0,
    [cash_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [check_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [credit_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [eod_status] varchar(255) NOT NULL DEFAULT 'O',
    [giftcard_paid] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [accounts_taxes] (
    [account_id] int NOT NULL DEFAULT 0,
    [date] varchar(50) NOT NULL DEFAULT '',
    [taxcode_id] int NOT NULL DEFAULT 0,
    [taxtotal] decimal(18,2) NOT NULL DEFAULT 0,
    [total] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [api_tracking] (
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [tracking] int IDENTITY(1,1) NOT NULL PRIMARY KEY
);

CREATE TABLE [barcodes] (
    [barcode_length] int NOT NULL DEFAULT 0,
    [item_number_beg] int NOT NULL DEFAULT 0,
    [item_number_end] int NOT NULL DEFAULT 0,
    [qty_beg] int NOT NULL DEFAULT 0,
    [qty_end] int NOT NULL DEFAULT 0,
    [total_beg] decimal(18,2) NOT NULL DEFAULT 0,
    [total_end] decimal(18,2) NOT NULL DEFAULT 0,
    [unit_price_beg] decimal(18,2) NOT NULL DEFAULT 0,
    [unit_price_end] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [batch_report] (
    [amexcount] int NOT NULL DEFAULT 0,
    [amextips] decimal(18,2) NOT NULL DEFAULT 0,
    [amextotal] decimal(18,2) NOT NULL DEFAULT 0,
    [amextrans] int NOT NULL DEFAULT 0,
    [count] int NOT NULL DEFAULT 0,
    [date] varchar(50) NOT NULL DEFAULT '',
    [disccount] int NOT NULL DEFAULT 0,
    [disctips] decimal(18,2) NOT NULL DEFAULT 0,
    [disctotal] decimal(18,2) NOT NULL DEFAULT 0,
    [disctrans] int NOT NULL DEFAULT 0,
    [mccount] int NOT NULL DEFAULT 0,
    [mctips] decimal(18,2) NOT NULL DEFAULT 0,
    [mctotal] decimal(18,2) NOT NULL DEFAULT 0,
    [mctrans] int NOT NULL DEFAULT 0,
    [othercount] int NOT NULL DEFAULT 0,
    [othertips] decimal(18,2) NOT NULL DEFAULT 0,
    [othertotal] decimal(18,2) NOT NULL DEFAULT 0,
    [othertrans] int NOT NULL DEFAULT 0,
    [tiptotal] decimal(18,2) NOT NULL DEFAULT 0,
    [total] decimal(18,2) NOT NULL DEFAULT 0,
    [transtotal] decimal(18,2) NOT NULL DEFAULT 0,
    [visacount] int NOT NULL DEFAULT 0,
    [visatips] decimal(18,2) NOT NULL DEFAULT 0,
    [visatotal] decimal(18,2) NOT NULL DEFAULT 0,
    [visatrans] int NOT NULL DEFAULT 0
);

CREATE TABLE [coupon_hours] (
    [coupon_id] int NOT NULL DEFAULT 0,
    [sun_start] varchar(4) NOT NULL DEFAULT '0000',
    [sun_end] varchar(4) NOT NULL DEFAULT '2400',
    [mon_start] varchar(4) NOT NULL DEFAULT '0000',
    [mon_end] varchar(4) NOT NULL DEFAULT '2400',
    [tues_start] varchar(4) NOT NULL DEFAULT '0000',
    [tues_end] varchar(4) NOT NULL DEFAULT '2400',
    [wed_start] varchar(4) NOT NULL DEFAULT '0000',
    [wed_end] varchar(4) NOT NULL DEFAULT '2400',
    [thur_start] varchar(4) NOT NULL DEFAULT '0000',
    [thur_end] varchar(4) NOT NULL DEFAULT '2400',
    [fri_start] varchar(4) NOT NULL DEFAULT '0000',
    [fri_end] varchar(4) NOT NULL DEFAULT '2400',
    [sat_start] varchar(4) NOT NULL DEFAULT '0000',
    [sat_end] varchar(4) NOT NULL DEFAULT '2400'
);

CREATE TABLE [coupons_advanced] (
    [coupon_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [auto_add_multiple] varchar(255) NOT NULL DEFAULT '',
    [cat_id] int NOT NULL DEFAULT 0,
    [condition_amount] decimal(18,2) NOT NULL DEFAULT 0,
    [condition_coup] varchar(255) NOT NULL DEFAULT '',
    [condition_variable] varchar(255) NOT NULL DEFAULT '',
    [details] varchar(max) NOT NULL DEFAULT '',
    [expiration_date] varchar(50) NOT NULL DEFAULT '',
    [manager] varchar(255) NOT NULL DEFAULT '',
    [maxvalue] decimal(18,2) NOT NULL DEFAULT 0,
    [multiple] varchar(1) NOT NULL DEFAULT 'N',
    [num_used] int NOT NULL DEFAULT 0,
    [num_uses] int NOT NULL DEFAULT 0,
    [other_specials] varchar(255) NOT NULL DEFAULT '',
    [start_date] varchar(50) NOT NULL DEFAULT '',
    [taxable] varchar(255) NOT NULL DEFAULT '',
    [title] varchar(255) NOT NULL DEFAULT '',
    [type] varchar(255) NOT NULL DEFAULT '',
    [type_per] varchar(255) NOT NULL DEFAULT '',
    [type_variable] varchar(255) NOT NULL DEFAULT '',
    [vip] varchar(255) NOT NULL DEFAULT 'N'
);

CREATE TABLE [coupons_category] (
    [cat_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [coupons_condition_items] (
    [coupon_id] int NOT NULL DEFAULT 0,
    [item_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [coupons_receive_items] (
    [coupon_id] int NOT NULL DEFAULT 0,
    [item_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [customers] (
    [customer_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [active] varchar(255) NOT NULL DEFAULT 'Y',
    [business] varchar(255) NOT NULL DEFAULT '',
    [discard] varchar(255) NOT NULL DEFAULT 'N',
    [email] varbinary(max) NULL,
    [fname] varbinary(max) NULL,
    [id_number] varbinary(max) NULL,
    [lname] varbinary(max) NULL,
    [online_id] int NOT NULL DEFAULT 0,
    [phone] varbinary(max) NULL,
    [phone2] varbinary(max) NULL,
    [regdate] varchar(50) NOT NULL DEFAULT '',
    [vip_card_id] int NOT NULL DEFAULT 0,
    [vip_customer_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [customers_addresses] (
    [address_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [address1] varbinary(max) NULL,
    [address2] varbinary(max) NULL,
    [city] varchar(255) NOT NULL DEFAULT '',
    [customer_id] int NOT NULL DEFAULT 0,
    [label] varchar(255) NOT NULL DEFAULT '',
    [notes] varchar(max) NOT NULL DEFAULT '',
    [online_id] int NOT NULL DEFAULT 0,
    [phone] varbinary(max) NULL,
    [state] varchar(255) NOT NULL DEFAULT '',
    [zipcode] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [customers_dates] (
    [cat_id] int NOT NULL DEFAULT 0,
    [customer_id] int NOT NULL DEFAULT 0,
    [date] varchar(50) NOT NULL DEFAULT '',
    [name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [customers_dates_category] (
    [category_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [category_name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [customers_notes] (
    [customer_id] int NOT NULL DEFAULT 0,
    [note] varchar(max) NOT NULL DEFAULT ''
);

CREATE TABLE [customers_reservations] (
    [reservation_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [customer_id] int NOT NULL DEFAULT 0,
    [date_from] varchar(50) NOT NULL DEFAULT '',
    [date_to] varchar(50) NOT NULL DEFAULT '',
    [notes] varchar(max) NOT NULL DEFAULT '',
    [num_guests] int NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT 'O'
);

CREATE TABLE [customers_reservations_deposits] (
    [deposit_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [amount] decimal(18,2) NOT NULL DEFAULT 0,
    [checked_out] varchar(255) NOT NULL DEFAULT 'N',
    [date] varchar(50) NOT NULL DEFAULT '',
    [employee_id] int NOT NULL DEFAULT 0,
    [redeemed] varchar(255) NOT NULL DEFAULT 'N',
    [reservation_id] int NOT NULL DEFAULT 0,
    [terminal] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [customers_vip] (
    [vip_card_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [card_num] varchar(255) NOT NULL DEFAULT '',
    [percent_off] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [customers_vip_points] (
    [date] varchar(50) NOT NULL DEFAULT '',
    [order_id] int NOT NULL DEFAULT 0,
    [points] int NOT NULL DEFAULT 0,
    [points_id] int NOT NULL DEFAULT 0,
    [vip_card_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [customers_vip_points_qualifier] (
    [points_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [points_condition] decimal(18,2) NOT NULL DEFAULT 0,
    [points_received] decimal(18,2) NOT NULL DEFAULT 0,
    [type] varchar(255) NOT NULL DEFAULT '',
    [date] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [customers_vip_points_used] (
    [coupon_id] int NOT NULL DEFAULT 0,
    [date] varchar(50) NOT NULL DEFAULT '',
    [order_id] int NOT NULL DEFAULT 0,
    [points] int NOT NULL DEFAULT 0,
    [vip_card_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [daily_comp_report] (
    [amount] decimal(18,2) NOT NULL DEFAULT 0,
    [datetime_ran] datetime NULL,
    [emp_id] int NOT NULL DEFAULT 0,
    [eod_id] int NOT NULL DEFAULT 0,
    [for_datetime] datetime NULL,
    [type] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [daily_post_sir] (
    [amount] decimal(18,2) NOT NULL DEFAULT 0,
    [datetime_ran] datetime NULL,
    [emp_id] int NOT NULL DEFAULT 0,
    [eod_id] int NOT NULL DEFAULT 0,
    [for_datetime] datetime NULL,
    [type] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [daily_pre_sir] (
    [amount] decimal(18,2) NOT NULL DEFAULT 0,
    [datetime_ran] datetime NULL,
    [emp_id] int NOT NULL DEFAULT 0,
    [eod_id] int NOT NULL DEFAULT 0,
    [for_datetime] datetime NULL,
    [type] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [delivery_addresses] (
    [address_id] int NOT NULL DEFAULT 0,
    [no_end] int NOT NULL DEFAULT 0,
    [no_start] int NOT NULL DEFAULT 0,
    [street] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [deposit] (
    [check_deposit] decimal(18,2) NOT NULL DEFAULT 0,
    [credit_deposit] decimal(18,2) NOT NULL DEFAULT 0,
    [deposit] decimal(18,2) NOT NULL DEFAULT 0,
    [eod_status] varchar(255) NOT NULL DEFAULT 'O',
    [giftcard_deposit] decimal(18,2) NOT NULL DEFAULT 0,
    [safe_end] decimal(18,2) NOT NULL DEFAULT 0,
    [safe_start] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [employees] (
    [employee_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [active] varchar(255) NOT NULL DEFAULT 'Y',
    [address1] varbinary(max) NULL,
    [address2] varbinary(max) NULL,
    [apply] varchar(255) NOT NULL DEFAULT '',
    [city] varchar(255) NOT NULL DEFAULT '',
    [fname] varbinary(max) NULL,
    [lname] varbinary(max) NULL,
    [phone] varbinary(max) NULL,
    [state] varchar(255) NOT NULL DEFAULT '',
    [zipcode] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [employees_clock] (
    [clock_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [datetime_punch] datetime NULL,
    [employee_id] int NOT NULL DEFAULT 0,
    [eod_status] varchar(255) NOT NULL DEFAULT 'O',
    [job] varchar(255) NOT NULL DEFAULT '',
    [payrate] decimal(18,2) NOT NULL DEFAULT 0,
    [sg_sync] varchar(255) NOT NULL DEFAULT 'O',
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [timestamp] bigint NOT NULL DEFAULT 0,
    [type] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [employees_employee2job] (
    [default] varchar(255) NOT NULL DEFAULT '',
    [employee_id] int NOT NULL DEFAULT 0,
    [job_id] int NOT NULL DEFAULT 0,
    [payrate] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [employees_finger] (
    [finger_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [date] varchar(50) NOT NULL DEFAULT '',
    [employee_id] int NOT NULL DEFAULT 0,
    [manager_id] int NOT NULL DEFAULT 0,
    [template] varbinary(max) NULL
);

CREATE TABLE [employees_jobs] (
    [job_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [choose_section] varchar(255) NOT NULL DEFAULT '',
    [job_cat] varchar(255) NOT NULL DEFAULT '',
    [job_title] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [employees_jobs_category] (
    [cat_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [cat_name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [employees_jobs_privaledges] (
    [job_id] int NOT NULL DEFAULT 0,
    [activate_giftcard] varchar(1) NOT NULL DEFAULT 'N',
    [add_fingerprint] varchar(1) NOT NULL DEFAULT 'N',
    [add_tips] varchar(1) NOT NULL DEFAULT 'N',
    [all_tables] varchar(1) NOT NULL DEFAULT 'N',
    [all_tabs] varchar(1) NOT NULL DEFAULT 'N',
    [all_tips] varchar(1) NOT NULL DEFAULT 'N',
    [backup_system] varchar(1) NOT NULL DEFAULT 'N',
    [bank_close_own] varchar(1) NOT NULL DEFAULT 'N',
    [bank_close_table_open] varchar(1) NOT NULL DEFAULT 'N',
    [bank_open_own] varchar(1) NOT NULL DEFAULT 'N',
    [batch] varchar(1) NOT NULL DEFAULT 'N',
    [cash_drawer] varchar(1) NOT NULL DEFAULT 'N',
    [clock] varchar(1) NOT NULL DEFAULT 'N',
    [comps] varchar(1) NOT NULL DEFAULT 'N',
    [coupon] varchar(1) NOT NULL DEFAULT 'N',
    [credit_reprint] varchar(1) NOT NULL DEFAULT 'N',
    [credit_unapplied] varchar(1) NOT NULL DEFAULT 'N',
    [credit_void] varchar(1) NOT NULL DEFAULT 'N',
    [custom_item] varchar(1) NOT NULL DEFAULT 'N',
    [custom_option] varchar(1) NOT NULL DEFAULT 'N',
    [customers] varchar(1) NOT NULL DEFAULT 'N',
    [delivery_address] varchar(1) NOT NULL DEFAULT 'N',
    [delivery_cancel] varchar(1) NOT NULL DEFAULT 'N',
    [delivery_fail] varchar(1) NOT NULL DEFAULT 'N',
    [delivery_out] varchar(1) NOT NULL DEFAULT 'N',
    [depleted] varchar(1) NOT NULL DEFAULT 'N',
    [drinkperguest] varchar(1) NOT NULL DEFAULT 'N',
    [drive_cancel] varchar(1) NOT NULL DEFAULT 'N',
    [employee_control] varchar(1) NOT NULL DEFAULT 'N',
    [end_of_day] varchar(1) NOT NULL DEFAULT 'N',
    [exit] varchar(1) NOT NULL DEFAULT 'N',
    [gratuity] varchar(1) NOT NULL DEFAULT 'N',
    [menu] varchar(1) NOT NULL DEFAULT 'N',
    [no_sale] varchar(1) NOT NULL DEFAULT 'N',
    [no_sale_assigned] varchar(1) NOT NULL DEFAULT 'N',
    [offline] varchar(1) NOT NULL DEFAULT 'N',
    [override_auth] varchar(1) NOT NULL DEFAULT 'N',
    [override_custom_item_price] varchar(1) NOT NULL DEFAULT 'N',
    [override_custom_option_price] varchar(1) NOT NULL DEFAULT 'N',
    [pay_check] varchar(1) NOT NULL DEFAULT 'N',
    [petty] varchar(1) NOT NULL DEFAULT 'N',
    [price] varchar(1) NOT NULL DEFAULT 'N',
    [printer_error] varchar(1) NOT NULL DEFAULT 'N',
    [refunds] varchar(1) NOT NULL DEFAULT 'N',
    [remove_item] varchar(1) NOT NULL DEFAULT 'N',
    [reports_labor] varchar(1) NOT NULL DEFAULT 'N',
    [reports_sales] varchar(1) NOT NULL DEFAULT 'N',
    [reprint_kitchen] varchar(1) NOT NULL DEFAULT 'N',
    [settings] varchar(1) NOT NULL DEFAULT 'N',
    [showall_items] varchar(1) NOT NULL DEFAULT 'N',
    [table_info] varchar(1) NOT NULL DEFAULT 'N',
    [tablet_connections] varchar(1) NOT NULL DEFAULT 'N',
    [takeout_cancel] varchar(1) NOT NULL DEFAULT 'N',
    [tax_exempt] varchar(1) NOT NULL DEFAULT 'N',
    [till_bank_close_all] varchar(1) NOT NULL DEFAULT 'N',
    [till_bank_open_all] varchar(1) NOT NULL DEFAULT 'N',
    [till_bank_view_all] varchar(1) NOT NULL DEFAULT 'N',
    [till_bank_view_own] varchar(1) NOT NULL DEFAULT 'N',
    [till_close_own] varchar(1) NOT NULL DEFAULT 'N',
    [till_open_own] varchar(1) NOT NULL DEFAULT 'N',
    [times] varchar(1) NOT NULL DEFAULT 'N',
    [transfer] varchar(1) NOT NULL DEFAULT 'N',
    [transfer_inventory] varchar(1) NOT NULL DEFAULT 'N',
    [transfer_own] varchar(1) NOT NULL DEFAULT 'N',
    [view_trans] varchar(1) NOT NULL DEFAULT 'N',
    [vip_percent] varchar(1) NOT NULL DEFAULT 'N',
    [vip_points] varchar(1) NOT NULL DEFAULT 'N',
    [voids] varchar(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE [employees_overtime] (
    [employee_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [employees_passwords] (
    [employee_id] int NOT NULL DEFAULT 0,
    [password] varbinary(max) NULL
);

CREATE TABLE [employees_privaledges] (
    [employee_id] int NOT NULL DEFAULT 0,
    [terminal_clock] varchar(255) NOT NULL DEFAULT '',
    [activate_giftcard] varchar(1) NOT NULL DEFAULT 'N',
    [add_fingerprint] varchar(1) NOT NULL DEFAULT 'N',
    [add_tips] varchar(1) NOT NULL DEFAULT 'N',
    [all_tables] varchar(1) NOT NULL DEFAULT 'N',
    [all_tabs] varchar(1) NOT NULL DEFAULT 'N',
    [all_tips] varchar(1) NOT NULL DEFAULT 'N',
    [backup_system] varchar(1) NOT NULL DEFAULT 'N',
    [bank_close_own] varchar(1) NOT NULL DEFAULT 'N',
    [bank_close_table_open] varchar(1) NOT NULL DEFAULT 'N',
    [bank_open_own] varchar(1) NOT NULL DEFAULT 'N',
    [batch] varchar(1) NOT NULL DEFAULT 'N',
    [cash_drawer] varchar(1) NOT NULL DEFAULT 'N',
    [clock] varchar(1) NOT NULL DEFAULT 'N',
    [comps] varchar(1) NOT NULL DEFAULT 'N',
    [coupon] varchar(1) NOT NULL DEFAULT 'N',
    [credit_reprint] varchar(1) NOT NULL DEFAULT 'N',
    [credit_unapplied] varchar(1) NOT NULL DEFAULT 'N',
    [credit_void] varchar(1) NOT NULL DEFAULT 'N',
    [custom_item] varchar(1) NOT NULL DEFAULT 'N',
    [custom_option] varchar(1) NOT NULL DEFAULT 'N',
    [customers] varchar(1) NOT NULL DEFAULT 'N',
    [delivery_address] varchar(1) NOT NULL DEFAULT 'N',
    [delivery_cancel] varchar(1) NOT NULL DEFAULT 'N',
    [delivery_fail] varchar(1) NOT NULL DEFAULT 'N',
    [delivery_out] varchar(1) NOT NULL DEFAULT 'N',
    [depleted] varchar(1) NOT NULL DEFAULT 'N',
    [drinkperguest] varchar(1) NOT NULL DEFAULT 'N',
    [drive_cancel] varchar(1) NOT NULL DEFAULT 'N',
    [employee_control] varchar(1) NOT NULL DEFAULT 'N',
    [end_of_day] varchar(1) NOT NULL DEFAULT 'N',
    [exit] varchar(1) NOT NULL DEFAULT 'N',
    [gratuity] varchar(1) NOT NULL DEFAULT 'N',
    [menu] varchar(1) NOT NULL DEFAULT 'N',
    [no_sale] varchar(1) NOT NULL DEFAULT 'N',
    [no_sale_assigned] varchar(1) NOT NULL DEFAULT 'N',
    [offline] varchar(1) NOT NULL DEFAULT 'N',
    [override_auth] varchar(1) NOT NULL DEFAULT 'N',
    [override_custom_item_price] varchar(1) NOT NULL DEFAULT 'N',
    [override_custom_option_price] varchar(1) NOT NULL DEFAULT 'N',
    [pay_check] varchar(1) NOT NULL DEFAULT 'N',
    [petty] varchar(1) NOT NULL DEFAULT 'N',
    [price] varchar(1) NOT NULL DEFAULT 'N',
    [printer_error] varchar(1) NOT NULL DEFAULT 'N',
    [refunds] varchar(1) NOT NULL DEFAULT 'N',
    [remove_item] varchar(1) NOT NULL DEFAULT 'N',
    [reports_labor] varchar(1) NOT NULL DEFAULT 'N',
    [reports_sales] varchar(1) NOT NULL DEFAULT 'N',
    [reprint_kitchen] varchar(1) NOT NULL DEFAULT 'N',
    [settings] varchar(1) NOT NULL DEFAULT 'N',
    [showall_items] varchar(1) NOT NULL DEFAULT 'N',
    [table_info] varchar(1) NOT NULL DEFAULT 'N',
    [tablet_connections] varchar(1) NOT NULL DEFAULT 'N',
    [takeout_cancel] varchar(1) NOT NULL DEFAULT 'N',
    [tax_exempt] varchar(1) NOT NULL DEFAULT 'N',
    [till_bank_close_all] varchar(1) NOT NULL DEFAULT 'N',
    [till_bank_open_all] varchar(1) NOT NULL DEFAULT 'N',
    [till_bank_view_all] varchar(1) NOT NULL DEFAULT 'N',
    [till_bank_view_own] varchar(1) NOT NULL DEFAULT 'N',
    [till_close_own] varchar(1) NOT NULL DEFAULT 'N',
    [till_open_own] varchar(1) NOT NULL DEFAULT 'N',
    [times] varchar(1) NOT NULL DEFAULT 'N',
    [transfer] varchar(1) NOT NULL DEFAULT 'N',
    [transfer_inventory] varchar(1) NOT NULL DEFAULT 'N',
    [transfer_own] varchar(1) NOT NULL DEFAULT 'N',
    [view_trans] varchar(1) NOT NULL DEFAULT 'N',
    [vip_percent] varchar(1) NOT NULL DEFAULT 'N',
    [vip_points] varchar(1) NOT NULL DEFAULT 'N',
    [voids] varchar(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE [employees_schedule_settings] (
    [early_limit] int NOT NULL DEFAULT 0,
    [tardy_limit] int NOT NULL DEFAULT 0,
    [tardy_notify] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [employees_schedules] (
    [schedule_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [date_approved] varchar(50) NOT NULL DEFAULT '',
    [date_created] varchar(50) NOT NULL DEFAULT '',
    [manager_approved] varchar(255) NOT NULL DEFAULT '',
    [manager_created] varchar(255) NOT NULL DEFAULT '',
    [start_date] varchar(50) NOT NULL DEFAULT '',
    [status] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [employees_schedules_data] (
    [day_of_week] int NOT NULL DEFAULT 0,
    [employee_id] int NOT NULL DEFAULT 0,
    [end_hour] varchar(255) NOT NULL DEFAULT '',
    [end_min] varchar(255) NOT NULL DEFAULT '',
    [job_id] int NOT NULL DEFAULT 0,
    [schedule_id] int NOT NULL DEFAULT 0,
    [start_hour] varchar(255) NOT NULL DEFAULT '',
    [start_min] varchar(255) NOT NULL DEFAULT '',
    [status] varchar(255) NOT NULL DEFAULT '',
    [work_date] varchar(50) NOT NULL DEFAULT ''
);

CREATE TABLE [employees_tardy] (
    [date] varchar(50) NOT NULL DEFAULT '',
    [employee_id] int NOT NULL DEFAULT 0,
    [tardy_mins] int NOT NULL DEFAULT 0
);

CREATE TABLE [employees_tips_paycheck] (
    [credit_trans] int NOT NULL DEFAULT 0,
    [date] varchar(50) NOT NULL DEFAULT '',
    [employee_id] int NOT NULL DEFAULT 0,
    [fee_group] varchar(255) NOT NULL DEFAULT '',
    [tip_amount] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [end_of_day] (
    [id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [date] varchar(50) NOT NULL DEFAULT '',
    [manager_id] int NOT NULL DEFAULT 0,
    [sales_gross] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [end_of_day_labor] (
    [cat_id] int NOT NULL DEFAULT 0,
    [eod_id] int NOT NULL DEFAULT 0,
    [hours] decimal(18,2) NOT NULL DEFAULT 0,
    [labor] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [end_of_day_sales] (
    [cat_id] int NOT NULL DEFAULT 0,
    [eod_id] int NOT NULL DEFAULT 0,
    [sales] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [fee_groups] (
    [group_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [group_name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [fee_groups_cats] (
    [cat_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [cat_name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [fee_groups_data] (
    [cat_id] int NOT NULL DEFAULT 0,
    [date] varchar(50) NOT NULL DEFAULT '',
    [eod_status] varchar(255) NOT NULL DEFAULT 'O',
    [log_id] int NOT NULL DEFAULT 0,
    [till_type] varchar(255) NOT NULL DEFAULT '',
    [total] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [fee_groups_split] (
    [group_cat] int NOT NULL DEFAULT 0,
    [group_id] int NOT NULL DEFAULT 0,
    [group_job] int NOT NULL DEFAULT 0,
    [percentage] decimal(18,2) NOT NULL DEFAULT 0,
    [split_type] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [giftcards] (
    [giftcard_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [active] varchar(255) NOT NULL DEFAULT 'N',
    [balance] decimal(18,2) NOT NULL DEFAULT 0,
    [customer_id] int NOT NULL DEFAULT 0,
    [date_activated] varchar(50) NOT NULL DEFAULT '',
    [employee_id] int NOT NULL DEFAULT 0,
    [giftcard_num] varbinary(max) NULL,
    [group_id] int NOT NULL DEFAULT 0,
    [manager_id] int NOT NULL DEFAULT 0,
    [starting_amount] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [giftcards_groups] (
    [group_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [card_price] decimal(18,2) NOT NULL DEFAULT 0,
    [card_value] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [giftcards_trans] (
    [trans_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [amount] decimal(18,2) NOT NULL DEFAULT 0,
    [batched] varchar(255) NOT NULL DEFAULT 'N',
    [date] varchar(255) NOT NULL DEFAULT '',
    [employee_id] int NOT NULL DEFAULT 0,
    [giftcard_id] int NOT NULL DEFAULT 0,
    [manager_id] int NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT '',
    [tip] decimal(18,2) NOT NULL DEFAULT 0,
    [tip_added] varchar(255) NOT NULL DEFAULT 'N',
    [type] varchar(255) NOT NULL DEFAULT '',
    [unique_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [hourly_category_sales] (
    [cat_id] int NOT NULL DEFAULT 0,
    [datetime_added] datetime NULL,
    [flags] varchar(255) NOT NULL DEFAULT '',
    [for_date] varchar(50) NOT NULL DEFAULT '',
    [total] decimal(18,2) NOT NULL DEFAULT 0,
    [totalcc] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [hourly_fees] (
    [datetime_ran] datetime NULL,
    [for_datetime] datetime NULL,
    [total_fees] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [hourly_giftcard_sales] (
    [datetime_added] datetime NULL,
    [flags] varchar(255) NOT NULL DEFAULT '',
    [for_datetime] datetime NULL,
    [gc_sells_count] int NOT NULL DEFAULT 0,
    [gc_sells_total] decimal(18,2) NOT NULL DEFAULT 0,
    [gc_sells_totalcc] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [hourly_gross] (
    [entry_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [comps] decimal(18,2) NOT NULL DEFAULT 0,
    [datetime_added] datetime NULL,
    [discounts] decimal(18,2) NOT NULL DEFAULT 0,
    [discountscc] decimal(18,2) NOT NULL DEFAULT 0,
    [flags] varchar(255) NOT NULL DEFAULT '',
    [for_datetime] datetime NULL,
    [grosstotal] decimal(18,2) NOT NULL DEFAULT 0,
    [grosstotal_cc] decimal(18,2) NOT NULL DEFAULT 0,
    [nettotal] decimal(18,2) NOT NULL DEFAULT 0,
    [nettotal_cc] decimal(18,2) NOT NULL DEFAULT 0,
    [orders_count] int NOT NULL DEFAULT 0,
    [taxtotal] decimal(18,2) NOT NULL DEFAULT 0,
    [taxtotal_cc] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [hourly_pay_insouts] (
    [datetime_ran] datetime NULL,
    [for_datetime] datetime NULL,
    [pay_ins] decimal(18,2) NOT NULL DEFAULT 0,
    [pay_outs] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [hourly_pay_methods] (
    [account_count] int NOT NULL DEFAULT 0,
    [account_discount] decimal(18,2) NOT NULL DEFAULT 0,
    [account_sub] varchar(255) NOT NULL DEFAULT '',
    [account_tax] varchar(255) NOT NULL DEFAULT '',
    [account_total] decimal(18,2) NOT NULL DEFAULT 0,
    [bar_count] int NOT NULL DEFAULT 0,
    [bar_discount] decimal(18,2) NOT NULL DEFAULT 0,
    [bar_sub] varchar(255) NOT NULL DEFAULT '',
    [bar_tax] varchar(255) NOT NULL DEFAULT '',
    [bar_total] decimal(18,2) NOT NULL DEFAULT 0,
    [datetime_ran] datetime NULL,
    [delivery_count] int NOT NULL DEFAULT 0,
    [delivery_discount] decimal(18,2) NOT NULL DEFAULT 0,
    [delivery_sub] varchar(255) NOT NULL DEFAULT '',
    [delivery_tax] varchar(255) NOT NULL DEFAULT '',
    [delivery_total] decimal(18,2) NOT NULL DEFAULT 0,
    [dinein_count] int NOT NULL DEFAULT 0,
    [dinein_discount] decimal(18,2) NOT NULL DEFAULT 0,
    [dinein_sub] varchar(255) NOT NULL DEFAULT '',
    [dinein_tax] varchar(255) NOT NULL DEFAULT '',
    [dinein_total] decimal(18,2) NOT NULL DEFAULT 0,
    [drivethru_count] int NOT NULL DEFAULT 0,
    [drivethru_discount] decimal(18,2) NOT NULL DEFAULT 0,
    [drivethru_sub] varchar(255) NOT NULL DEFAULT '',
    [drivethru_tax] varchar(255) NOT NULL DEFAULT '',
    [drivethru_total] decimal(18,2) NOT NULL DEFAULT 0,
    [for_datetime] datetime NULL,
    [forhere_count] int NOT NULL DEFAULT 0,
    [forhere_discount] decimal(18,2) NOT NULL DEFAULT 0,
    [forhere_sub] varchar(255) NOT NULL DEFAULT '',
    [forhere_tax] varchar(255) NOT NULL DEFAULT '',
    [forhere_total] decimal(18,2) NOT NULL DEFAULT 0,
    [online_count] int NOT NULL DEFAULT 0,
    [online_discount] decimal(18,2) NOT NULL DEFAULT 0,
    [online_sub] varchar(255) NOT NULL DEFAULT '',
    [online_tax] varchar(255) NOT NULL DEFAULT '',
    [online_total] decimal(18,2) NOT NULL DEFAULT 0,
    [resdeps_count] int NOT NULL DEFAULT 0,
    [resdeps_discount] decimal(18,2) NOT NULL DEFAULT 0,
    [resdeps_sub] varchar(255) NOT NULL DEFAULT '',
    [resdeps_tax] varchar(255) NOT NULL DEFAULT '',
    [resdeps_total] decimal(18,2) NOT NULL DEFAULT 0,
    [table_count] int NOT NULL DEFAULT 0,
    [table_discount] decimal(18,2) NOT NULL DEFAULT 0,
    [table_sub] varchar(255) NOT NULL DEFAULT '',
    [table_tax] varchar(255) NOT NULL DEFAULT '',
    [table_total] decimal(18,2) NOT NULL DEFAULT 0,
    [takeout_count] int NOT NULL DEFAULT 0,
    [takeout_discount] decimal(18,2) NOT NULL DEFAULT 0,
    [takeout_sub] varchar(255) NOT NULL DEFAULT '',
    [takeout_tax] varchar(255) NOT NULL DEFAULT '',
    [takeout_total] decimal(18,2) NOT NULL DEFAULT 0,
    [togo_count] int NOT NULL DEFAULT 0,
    [togo_discount] decimal(18,2) NOT NULL DEFAULT 0,
    [togo_sub] varchar(255) NOT NULL DEFAULT '',
    [togo_tax] varchar(255) NOT NULL DEFAULT '',
    [togo_total] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [hourly_pay_types] (
    [cash] decimal(18,2) NOT NULL DEFAULT 0,
    [cash_count] int NOT NULL DEFAULT 0,
    [check_count] int NOT NULL DEFAULT 0,
    [checks] decimal(18,2) NOT NULL DEFAULT 0,
    [credit] decimal(18,2) NOT NULL DEFAULT 0,
    [credit_count] int NOT NULL DEFAULT 0,
    [datetime_ran] datetime NULL,
    [for_datetime] datetime NULL,
    [gcard] decimal(18,2) NOT NULL DEFAULT 0,
    [gcard_count] int NOT NULL DEFAULT 0,
    [gcert] decimal(18,2) NOT NULL DEFAULT 0,
    [gcert_count] int NOT NULL DEFAULT 0,
    [tips] decimal(18,2) NOT NULL DEFAULT 0,
    [tips_count] int NOT NULL DEFAULT 0
);

CREATE TABLE [inventory_databases] (
    [database_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [inventory_departments] (
    [department_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [inventory_item2item] (
    [amount] decimal(18,2) NOT NULL DEFAULT 0,
    [inventory_item] int NOT NULL DEFAULT 0,
    [item_id] int NOT NULL DEFAULT 0,
    [unit] int NOT NULL DEFAULT 0,
    [unit_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [inventory_item2option] (
    [amount] decimal(18,2) NOT NULL DEFAULT 0,
    [inventory_item] int NOT NULL DEFAULT 0,
    [option_id] int NOT NULL DEFAULT 0,
    [unit_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [inventory_item2supplier] (
    [item_id] int NOT NULL DEFAULT 0,
    [preferred] int NOT NULL DEFAULT 0,
    [supplier_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [inventory_items] (
    [item_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [barcode] varchar(255) NOT NULL DEFAULT '',
    [cost] decimal(18,2) NOT NULL DEFAULT 0,
    [department_id] int NOT NULL DEFAULT 0,
    [item_name] varchar(255) NOT NULL DEFAULT '',
    [stock_num] varchar(255) NOT NULL DEFAULT '',
    [type_id] int NOT NULL DEFAULT 0,
    [unit_id] int NOT NULL DEFAULT 0,
    [unit_type] varchar(255) NOT NULL DEFAULT '',
    [active] varchar(255) NOT NULL DEFAULT 'Y'
);

CREATE TABLE [inventory_items_count] (
    [count] decimal(18,2) NOT NULL DEFAULT 0,
    [database_id] int NOT NULL DEFAULT 0,
    [date] varchar(50) NOT NULL DEFAULT '',
    [item_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [inventory_transfer_items] (
    [row_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [amount] decimal(18,2) NOT NULL DEFAULT 0,
    [item_id] int NOT NULL DEFAULT 0,
    [item_name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [inventory_types] (
    [type_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [kds_guests] (
    [date] varchar(50) NOT NULL DEFAULT '',
    [kds_guests] int NOT NULL DEFAULT 0,
    [terminal] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [lang_items] (
    [item_id] int NOT NULL DEFAULT 0,
    [text] varchar(max) NOT NULL DEFAULT ''
);

CREATE TABLE [lang_menus] (
    [menu_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [lang_options] (
    [option_id] int NOT NULL DEFAULT 0,
    [text] varchar(max) NOT NULL DEFAULT ''
);

CREATE TABLE [memberships] (
    [membership_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [membership_name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [memberships_customer2membership] (
    [customer_id] int NOT NULL DEFAULT 0,
    [member_num] varchar(255) NOT NULL DEFAULT '',
    [membership_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_category] (
    [cat_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [cat_name] varchar(255) NOT NULL DEFAULT '',
    [color] varchar(255) NOT NULL DEFAULT '',
    [description] varchar(max) NOT NULL DEFAULT '',
    [hasbar] varchar(255) NOT NULL DEFAULT '',
    [hasdelivery] varchar(255) NOT NULL DEFAULT '',
    [hasdinein] varchar(255) NOT NULL DEFAULT '',
    [hasonline] varchar(255) NOT NULL DEFAULT '',
    [hastable] varchar(255) NOT NULL DEFAULT '',
    [hastakeout] varchar(255) NOT NULL DEFAULT '',
    [online_store] varchar(255) NOT NULL DEFAULT '',
    [page] int NOT NULL DEFAULT 0,
    [set_order] int NOT NULL DEFAULT 0,
    [slot] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_category2timeset] (
    [cat_id] int NOT NULL DEFAULT 0,
    [timeset_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_counters] (
    [id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [active] varchar(255) NOT NULL DEFAULT '',
    [counter_name] varchar(255) NOT NULL DEFAULT '',
    [item_id] int NOT NULL DEFAULT 0,
    [quantity] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [menu_item2counter] (
    [counter_id] int NOT NULL DEFAULT 0,
    [item_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_item2optionset] (
    [item_id] int NOT NULL DEFAULT 0,
    [optionset_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_item2recommended] (
    [item_id] int NOT NULL DEFAULT 0,
    [set_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_item2timeset] (
    [item_id] int NOT NULL DEFAULT 0,
    [timeset_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_item_ref] (
    [item_ref] int NOT NULL DEFAULT 0,
    [item_sold] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_items] (
    [item_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [active] varchar(255) NOT NULL DEFAULT 'Y',
    [allow_option] varchar(255) NOT NULL DEFAULT '',
    [barcode] varchar(255) NOT NULL DEFAULT '',
    [color] varchar(max) NOT NULL DEFAULT 'Blue',
    [discountable] varchar(255) NOT NULL DEFAULT '',
    [giftcard_value] decimal(18,2) NOT NULL DEFAULT 0,
    [inventory_id] int NOT NULL DEFAULT 0,
    [isapp] varchar(255) NOT NULL DEFAULT '',
    [isdrink] varchar(255) NOT NULL DEFAULT '',
    [item_abb] varchar(255) NOT NULL DEFAULT '',
    [item_desc] varchar(max) NOT NULL DEFAULT '',
    [item_name] varchar(255) NOT NULL DEFAULT '',
    [item_price] decimal(18,2) NOT NULL DEFAULT 0,
    [item_type] varchar(255) NOT NULL DEFAULT '',
    [kds1] int NOT NULL DEFAULT 0,
    [kds2] int NOT NULL DEFAULT 0,
    [menu_id] int NOT NULL DEFAULT 0,
    [notes] varchar(max) NOT NULL DEFAULT '',
    [page] int NOT NULL DEFAULT 0,
    [price1] decimal(18,2) NOT NULL DEFAULT 0,
    [price10] decimal(18,2) NOT NULL DEFAULT 0,
    [price2] decimal(18,2) NOT NULL DEFAULT 0,
    [price3] decimal(18,2) NOT NULL DEFAULT 0,
    [price4] decimal(18,2) NOT NULL DEFAULT 0,
    [price5] decimal(18,2) NOT NULL DEFAULT 0,
    [price6] decimal(18,2) NOT NULL DEFAULT 0,
    [price7] decimal(18,2) NOT NULL DEFAULT 0,
    [price8] decimal(18,2) NOT NULL DEFAULT 0,
    [price9] decimal(18,2) NOT NULL DEFAULT 0,
    [printer] int NOT NULL DEFAULT 0,
    [printer2] int NOT NULL DEFAULT 0,
    [qty] varchar(255) NOT NULL DEFAULT 'N',
    [report_category] varchar(255) NOT NULL DEFAULT '',
    [slot] int NOT NULL DEFAULT 0,
    [tap_date] varchar(50) NOT NULL DEFAULT '',
    [taxable] varchar(2) NOT NULL DEFAULT '1',
    [unavailable] varchar(255) NOT NULL DEFAULT '',
    [unit] varchar(255) NOT NULL DEFAULT '',
    [vip_points] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_items_images] (
    [item_id] int NOT NULL DEFAULT 0,
    [picture] varbinary(max) NULL
);

CREATE TABLE [menu_menu2timeset] (
    [menu_id] int NOT NULL DEFAULT 0,
    [timeset_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_menus] (
    [menu_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [active] varchar(255) NOT NULL DEFAULT 'Y',
    [cat_id] int NOT NULL DEFAULT 0,
    [color] varchar(255) NOT NULL DEFAULT '',
    [hasbar] varchar(255) NOT NULL DEFAULT '',
    [hasdelivery] varchar(255) NOT NULL DEFAULT '',
    [hasdinein] varchar(255) NOT NULL DEFAULT '',
    [hasdrivethru] varchar(255) NOT NULL DEFAULT '',
    [hasforhere] varchar(255) NOT NULL DEFAULT '',
    [hasonline] varchar(255) NOT NULL DEFAULT '',
    [hastable] varchar(255) NOT NULL DEFAULT '',
    [hastakeout] varchar(255) NOT NULL DEFAULT '',
    [hastogo] varchar(255) NOT NULL DEFAULT '',
    [item_id] int NOT NULL DEFAULT 0,
    [menu_abb] varchar(255) NOT NULL DEFAULT '',
    [menu_name] varchar(255) NOT NULL DEFAULT '',
    [option_id] int NOT NULL DEFAULT 0,
    [pos_image] varchar(255) NOT NULL DEFAULT 'N',
    [print_priority] int NOT NULL DEFAULT 0,
    [set_order] int NOT NULL DEFAULT 0,
    [slot] int NOT NULL DEFAULT 0,
    [sub_items] varchar(255) NOT NULL DEFAULT '',
    [unavailable] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [menu_menus_pages] (
    [menu_id] int NOT NULL DEFAULT 0,
    [page1] int NOT NULL DEFAULT 0,
    [page2] int NOT NULL DEFAULT 0,
    [page3] int NOT NULL DEFAULT 0,
    [page4] int NOT NULL DEFAULT 0,
    [page5] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_modifiers] (
    [modifier_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [modifier_abb] varchar(255) NOT NULL DEFAULT '',
    [modifier_name] varchar(255) NOT NULL DEFAULT '',
    [print_priority] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_multisets] (
    [multiset_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [name] varchar(255) NOT NULL DEFAULT '',
    [optionset_id] int NOT NULL DEFAULT 0,
    [value] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [menu_options] (
    [option_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [allow1] varchar(255) NOT NULL DEFAULT '',
    [allow10] varchar(255) NOT NULL DEFAULT '',
    [allow2] varchar(255) NOT NULL DEFAULT '',
    [allow3] varchar(255) NOT NULL DEFAULT '',
    [allow4] varchar(255) NOT NULL DEFAULT '',
    [allow5] varchar(255) NOT NULL DEFAULT '',
    [allow6] varchar(255) NOT NULL DEFAULT '',
    [allow7] varchar(255) NOT NULL DEFAULT '',
    [allow8] varchar(255) NOT NULL DEFAULT '',
    [allow9] varchar(255) NOT NULL DEFAULT '',
    [hasmod1] varchar(255) NOT NULL DEFAULT '',
    [hasmod10] varchar(255) NOT NULL DEFAULT '',
    [hasmod11] varchar(255) NOT NULL DEFAULT '',
    [hasmod12] varchar(255) NOT NULL DEFAULT '',
    [hasmod2] varchar(255) NOT NULL DEFAULT '',
    [hasmod3] varchar(255) NOT NULL DEFAULT '',
    [hasmod4] varchar(255) NOT NULL DEFAULT '',
    [hasmod5] varchar(255) NOT NULL DEFAULT '',
    [hasmod6] varchar(255) NOT NULL DEFAULT '',
    [hasmod7] varchar(255) NOT NULL DEFAULT '',
    [hasmod8] varchar(255) NOT NULL DEFAULT '',
    [hasmod9] varchar(255) NOT NULL DEFAULT '',
    [mod1] decimal(18,2) NOT NULL DEFAULT 0,
    [mod10] decimal(18,2) NOT NULL DEFAULT 0,
    [mod11] decimal(18,2) NOT NULL DEFAULT 0,
    [mod12] decimal(18,2) NOT NULL DEFAULT 0,
    [mod2] decimal(18,2) NOT NULL DEFAULT 0,
    [mod3] decimal(18,2) NOT NULL DEFAULT 0,
    [mod4] decimal(18,2) NOT NULL DEFAULT 0,
    [mod5] decimal(18,2) NOT NULL DEFAULT 0,
    [mod6] decimal(18,2) NOT NULL DEFAULT 0,
    [mod7] decimal(18,2) NOT NULL DEFAULT 0,
    [mod8] decimal(18,2) NOT NULL DEFAULT 0,
    [mod9] decimal(18,2) NOT NULL DEFAULT 0,
    [multiset_id] int NOT NULL DEFAULT 0,
    [option_name] varchar(255) NOT NULL DEFAULT '',
    [option_price] decimal(18,2) NOT NULL DEFAULT 0,
    [option_type] varchar(255) NOT NULL DEFAULT '',
    [optionset_id] int NOT NULL DEFAULT 0,
    [pos_image] varchar(255) NOT NULL DEFAULT '',
    [print_priority] int NOT NULL DEFAULT 0,
    [sort_order] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_options_images] (
    [option_id] int NOT NULL DEFAULT 0,
    [picture] varbinary(max) NULL
);

CREATE TABLE [menu_optionsets] (
    [optionset_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [auto_add] varchar(255) NOT NULL DEFAULT '',
    [has_bar] varchar(255) NOT NULL DEFAULT '',
    [has_delivery] varchar(255) NOT NULL DEFAULT '',
    [has_dinein] varchar(255) NOT NULL DEFAULT '',
    [has_drivethru] varchar(255) NOT NULL DEFAULT '',
    [has_forhere] varchar(255) NOT NULL DEFAULT '',
    [has_table] varchar(255) NOT NULL DEFAULT '',
    [has_takeout] varchar(255) NOT NULL DEFAULT '',
    [has_togo] varchar(255) NOT NULL DEFAULT '',
    [max_multiple] int NOT NULL DEFAULT 0,
    [multiples] varchar(255) NOT NULL DEFAULT '',
    [multiset] varchar(255) NOT NULL DEFAULT 'N',
    [online] varchar(255) NOT NULL DEFAULT '',
    [optionset_name] varchar(255) NOT NULL DEFAULT '',
    [print_options] varchar(255) NOT NULL DEFAULT '',
    [quantity] decimal(18,2) NOT NULL DEFAULT 0,
    [required] varchar(255) NOT NULL DEFAULT '',
    [sort_order] int NOT NULL DEFAULT 0,
    [type] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [menu_price_levels] (
    [level_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [auto_pricing] decimal(18,2) NOT NULL DEFAULT 0,
    [level_name] varchar(255) NOT NULL DEFAULT '',
    [pretext] varchar(255) NOT NULL DEFAULT '',
    [pricing_type] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [menu_recommended_items] (
    [item_id] int NOT NULL DEFAULT 0,
    [set_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_recommended_set] (
    [set_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [item_id] int NOT NULL DEFAULT 0,
    [set_name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [menu_report_category] (
    [category_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [category_name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [menu_specials] (
    [max_free] int NOT NULL DEFAULT 0,
    [max_total] decimal(18,2) NOT NULL DEFAULT 0,
    [menu_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_specials_groups] (
    [group_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [group_name] varchar(255) NOT NULL DEFAULT '',
    [menu_id] int NOT NULL DEFAULT 0,
    [num_items] int NOT NULL DEFAULT 0
);

CREATE TABLE [menu_specials_items] (
    [special_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [group_id] int NOT NULL DEFAULT 0,
    [item_id] int NOT NULL DEFAULT 0,
    [menu_id] int NOT NULL DEFAULT 0,
    [special_price] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [menu_taxcodes] (
    [taxcode_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ebt_taxfree] varchar(255) NOT NULL DEFAULT '',
    [reverse] varchar(255) NOT NULL DEFAULT '',
    [selectable] varchar(255) NOT NULL DEFAULT '',
    [taxcode_name] varchar(255) NOT NULL DEFAULT '',
    [taxrate] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [menu_times] (
    [timeset_id] int NOT NULL DEFAULT 0,
    [sun_start_hour] varchar(255) NOT NULL DEFAULT '',
    [sun_start_min] varchar(255) NOT NULL DEFAULT '',
    [sun_end_hour] varchar(255) NOT NULL DEFAULT '',
    [sun_end_min] varchar(255) NOT NULL DEFAULT '',
    [mon_start_hour] varchar(255) NOT NULL DEFAULT '',
    [mon_start_min] varchar(255) NOT NULL DEFAULT '',
    [mon_end_hour] varchar(255) NOT NULL DEFAULT '',
    [mon_end_min] varchar(255) NOT NULL DEFAULT '',
    [tues_start_hour] varchar(255) NOT NULL DEFAULT '',
    [tues_start_min] varchar(255) NOT NULL DEFAULT '',
    [tues_end_hour] varchar(255) NOT NULL DEFAULT '',
    [tues_end_min] varchar(255) NOT NULL DEFAULT '',
    [wed_start_hour] varchar(255) NOT NULL DEFAULT '',
    [wed_start_min] varchar(255) NOT NULL DEFAULT '',
    [wed_end_hour] varchar(255) NOT NULL DEFAULT '',
    [wed_end_min] varchar(255) NOT NULL DEFAULT '',
    [thur_start_hour] varchar(255) NOT NULL DEFAULT '',
    [thur_start_min] varchar(255) NOT NULL DEFAULT '',
    [thur_end_hour] varchar(255) NOT NULL DEFAULT '',
    [thur_end_min] varchar(255) NOT NULL DEFAULT '',
    [fri_start_hour] varchar(255) NOT NULL DEFAULT '',
    [fri_start_min] varchar(255) NOT NULL DEFAULT '',
    [fri_end_hour] varchar(255) NOT NULL DEFAULT '',
    [fri_end_min] varchar(255) NOT NULL DEFAULT '',
    [sat_start_hour] varchar(255) NOT NULL DEFAULT '',
    [sat_start_min] varchar(255) NOT NULL DEFAULT '',
    [sat_end_hour] varchar(255) NOT NULL DEFAULT '',
    [sat_end_min] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [menu_timesets] (
    [timeset_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [timeset_name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [messages] (
    [message_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [job_id] int NOT NULL DEFAULT 0,
    [message] varchar(max) NOT NULL DEFAULT ''
);

CREATE TABLE [messages_read] (
    [employee_id] int NOT NULL DEFAULT 0,
    [message_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [notifications] (
    [id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [date] varchar(50) NOT NULL DEFAULT '',
    [description] varchar(max) NOT NULL DEFAULT '',
    [status] varchar(255) NOT NULL DEFAULT 'O',
    [text] varchar(max) NOT NULL DEFAULT '',
    [type] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [notifications_send] (
    [id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [email] varchar(255) NOT NULL DEFAULT '',
    [message] varchar(max) NOT NULL DEFAULT '',
    [retry] int NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT '',
    [subject] varchar(max) NOT NULL DEFAULT ''
);

CREATE TABLE [ocpp_servers] (
    [server_path] varchar(max) NOT NULL DEFAULT '',
    [terminal] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [orders] (
    [row_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [address_id] int NOT NULL DEFAULT 0,
    [billing_fname] varchar(255) NOT NULL DEFAULT '',
    [billing_lname] varchar(255) NOT NULL DEFAULT '',
    [cash_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [check_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [credit_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [customer_id] int NOT NULL DEFAULT 0,
    [deposit_redeemed] decimal(18,2) NOT NULL DEFAULT 0,
    [discount] decimal(18,2) NOT NULL DEFAULT 0,
    [ebt_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [employee_id] int NOT NULL DEFAULT 0,
    [eod_status] varchar(255) NOT NULL DEFAULT 'O',
    [giftcard_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [giftcard_redeemed] decimal(18,2) NOT NULL DEFAULT 0,
    [giftcert_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [grand_total] decimal(18,2) NOT NULL DEFAULT 0,
    [invoice_id] varchar(50) NOT NULL DEFAULT '',
    [manager_id] int NOT NULL DEFAULT 0,
    [method] varchar(255) NOT NULL DEFAULT '',
    [notes] varchar(max) NOT NULL DEFAULT '',
    [numguests] int NOT NULL DEFAULT 0,
    [online_invoice] varchar(255) NOT NULL DEFAULT '',
    [order_address] varchar(255) NOT NULL DEFAULT '',
    [order_city] varchar(255) NOT NULL DEFAULT '',
    [order_date] varchar(255) NOT NULL DEFAULT '',
    [order_datetime] datetime NULL,
    [order_id] int NOT NULL DEFAULT 0,
    [order_lookup] varchar(255) NOT NULL DEFAULT '',
    [order_phone] varchar(255) NOT NULL DEFAULT '',
    [order_state] varchar(255) NOT NULL DEFAULT '',
    [order_zipcode] varchar(255) NOT NULL DEFAULT '',
    [ordernum] varchar(255) NOT NULL DEFAULT '',
    [ready_date] varchar(50) NOT NULL DEFAULT '',
    [server_id] int NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT 'C',
    [subtotal] decimal(18,2) NOT NULL DEFAULT 0,
    [table_id] int NOT NULL DEFAULT 0,
    [taxtotal] decimal(18,2) NOT NULL DEFAULT 0,
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [ticket] int NOT NULL DEFAULT 0,
    [tips] decimal(18,2) NOT NULL DEFAULT 0,
    [trans_id] varchar(255) NOT NULL DEFAULT '',
    [vip_card_id] int NOT NULL DEFAULT 0,
    [vip_points_used_d] varchar(255) NOT NULL DEFAULT 'N'
);

CREATE TABLE [orders_cancelled] (
    [date] varchar(50) NOT NULL DEFAULT '',
    [manager_id] int NOT NULL DEFAULT 0,
    [order_id] int NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [orders_comps] (
    [comp] decimal(18,2) NOT NULL DEFAULT 0,
    [date] varchar(50) NOT NULL DEFAULT '',
    [datetime_inserted] datetime NULL,
    [employee_id] int NOT NULL DEFAULT 0,
    [eod_status] varchar(255) NOT NULL DEFAULT 'O',
    [item_id] int NOT NULL DEFAULT 0,
    [manager_id] int NOT NULL DEFAULT 0,
    [notes] varchar(max) NOT NULL DEFAULT '',
    [reason] varchar(255) NOT NULL DEFAULT '',
    [table_id] int NOT NULL DEFAULT 0,
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [unique_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [orders_coupons] (
    [amount] decimal(18,2) NOT NULL DEFAULT 0,
    [coupon_id] int NOT NULL DEFAULT 0,
    [customer_id] int NOT NULL DEFAULT 0,
    [date] varchar(50) NOT NULL DEFAULT '',
    [datetime_inserted] datetime NULL,
    [employee_id] int NOT NULL DEFAULT 0,
    [eod_status] varchar(255) NOT NULL DEFAULT 'O',
    [manager_id] int NOT NULL DEFAULT 0,
    [order_date] varchar(50) NOT NULL DEFAULT '',
    [order_id] int NOT NULL DEFAULT 0,
    [ticket_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [orders_credit] (
    [credit_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [amount] decimal(18,2) NOT NULL DEFAULT 0,
    [applied] varchar(255) NOT NULL DEFAULT 'N',
    [approved] varchar(255) NOT NULL DEFAULT '',
    [auth_code] varchar(255) NOT NULL DEFAULT '',
    [batched] varchar(255) NOT NULL DEFAULT 'N',
    [cardholder] varchar(255) NOT NULL DEFAULT '',
    [date] varchar(255) NOT NULL DEFAULT '',
    [fee_group] varchar(255) NOT NULL DEFAULT '0',
    [giftcard] varchar(255) NOT NULL DEFAULT 'N',
    [giftcard_num] varchar(255) NOT NULL DEFAULT '',
    [invoice_id] int NOT NULL DEFAULT 0,
    [issuer] varchar(255) NOT NULL DEFAULT '',
    [ocpp_term] varchar(255) NOT NULL DEFAULT '',
    [offline] varchar(255) NOT NULL DEFAULT 'N',
    [offline_processed] varchar(255) NOT NULL DEFAULT 'N',
    [order_id] int NOT NULL DEFAULT 0,
    [receipt1] varchar(max) NOT NULL DEFAULT '',
    [receipt2] varchar(max) NOT NULL DEFAULT '',
    [tip] decimal(18,2) NOT NULL DEFAULT 0,
    [tip_added] varchar(255) NOT NULL DEFAULT 'N',
    [trans_id] varchar(255) NOT NULL DEFAULT '',
    [user_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [orders_credit_auth] (
    [order_id] int NOT NULL DEFAULT 0,
    [trans_id] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [orders_credit_response] (
    [amount] decimal(18,2) NOT NULL DEFAULT 0,
    [date] varchar(50) NOT NULL DEFAULT '',
    [response] varchar(max) NOT NULL DEFAULT '',
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [trout_id] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [orders_delivery] (
    [driver_id] int NOT NULL DEFAULT 0,
    [invoice_id] int NOT NULL DEFAULT 0,
    [timestamp] bigint NOT NULL DEFAULT 0
);

CREATE TABLE [orders_delivery_out] (
    [order_id] int NOT NULL DEFAULT 0,
    [terminal] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [orders_drivethru_letter] (
    [letter] varchar(255) NOT NULL DEFAULT '',
    [terminal] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [orders_gc_trans] (
    [order_id] int NOT NULL DEFAULT 0,
    [ticket] int NOT NULL DEFAULT 0,
    [trans_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [orders_id] (
    [order_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [terminal] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [orders_invoice] (
    [invoice_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [terminal] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [orders_kds_items] (
    [isapp] varchar(255) NOT NULL DEFAULT '',
    [kds_station] int NOT NULL DEFAULT 0,
    [method] varchar(255) NOT NULL DEFAULT '',
    [order_id] int NOT NULL DEFAULT 0,
    [order_num] varchar(255) NOT NULL DEFAULT '',
    [order_suffix] int NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT '',
    [unique_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [orders_kitchen_id] (
    [kitchen_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [terminal] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [orders_kitchen_sequence] (
    [printer_name] varchar(255) NOT NULL DEFAULT '',
    [seq_num] int NOT NULL DEFAULT 0
);

CREATE TABLE [orders_lookup] (
    [eod_status] varchar(255) NOT NULL DEFAULT 'O',
    [lookup_id] int NOT NULL DEFAULT 0,
    [method] varchar(255) NOT NULL DEFAULT '',
    [order_id] int NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT 'O',
    [table_id] int NOT NULL DEFAULT 0,
    [ticket_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [orders_numbers] (
    [letter] varchar(255) NOT NULL DEFAULT '',
    [number] int NOT NULL DEFAULT 0,
    [terminal] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [orders_pending] (
    [address_id] int NOT NULL DEFAULT 0,
    [customer_id] int NOT NULL DEFAULT 0,
    [id] int NOT NULL DEFAULT 0,
    [method] varchar(255) NOT NULL DEFAULT '',
    [online] varchar(255) NOT NULL DEFAULT '',
    [order_num] varchar(255) NOT NULL DEFAULT '',
    [paid] varchar(255) NOT NULL DEFAULT 'N',
    [picked_up] varchar(255) NOT NULL DEFAULT 'N',
    [ready_date] varchar(255) NOT NULL DEFAULT '',
    [sched_print] varchar(255) NOT NULL DEFAULT '',
    [scheduled] varchar(255) NOT NULL DEFAULT 'N',
    [status] varchar(255) NOT NULL DEFAULT '',
    [tax_exempt] varchar(255) NOT NULL DEFAULT 'N',
    [terminal] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [orders_receipts] (
    [invoice_id] int NOT NULL DEFAULT 0,
    [receiptr] varchar(max) NOT NULL DEFAULT ''
);

CREATE TABLE [orders_removals] (
    [date] varchar(50) NOT NULL DEFAULT '',
    [datetime_removed] datetime NULL,
    [employee_id] int NOT NULL DEFAULT 0,
    [eod_status] varchar(255) NOT NULL DEFAULT 'O',
    [item_id] int NOT NULL DEFAULT 0,
    [manager_id] int NOT NULL DEFAULT 0,
    [notes] varchar(max) NOT NULL DEFAULT '',
    [order_id] int NOT NULL DEFAULT 0,
    [price] decimal(18,2) NOT NULL DEFAULT 0,
    [printed] varchar(255) NOT NULL DEFAULT 'N',
    [reason] varchar(255) NOT NULL DEFAULT '',
    [ticket] int NOT NULL DEFAULT 0
);

CREATE TABLE [orders_special_id] (
    [special_uid] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [order_id] int NOT NULL DEFAULT 0,
    [special_id] int NOT NULL DEFAULT 0,
    [terminal] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [orders_tabs] (
    [tab_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [customer_fname] varchar(255) NOT NULL DEFAULT '',
    [customer_id] int NOT NULL DEFAULT 0,
    [customer_lname] varchar(255) NOT NULL DEFAULT '',
    [date] varchar(50) NOT NULL DEFAULT '',
    [employee_id] int NOT NULL DEFAULT 0,
    [numguests] int NOT NULL DEFAULT 0,
    [order_id] int NOT NULL DEFAULT 0,
    [saved] varchar(255) NOT NULL DEFAULT 'N',
    [status] varchar(255) NOT NULL DEFAULT '',
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [total] decimal(18,2) NOT NULL DEFAULT 0,
    [troutid] int NOT NULL DEFAULT 0
);

CREATE TABLE [orders_taxes] (
    [date] varchar(50) NOT NULL DEFAULT '',
    [invoice_id] int NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT 'A',
    [taxcode_id] int NOT NULL DEFAULT 0,
    [taxtotal] decimal(18,2) NOT NULL DEFAULT 0,
    [total] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [orders_tickets] (
    [cash_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [check_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [credit_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [ebt_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [giftcard_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [giftcert_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [gratuity] varchar(255) NOT NULL DEFAULT 'N',
    [order_id] int NOT NULL DEFAULT 0,
    [paid] varchar(255) NOT NULL DEFAULT 'N',
    [picked_up] varchar(255) NOT NULL DEFAULT 'N',
    [tax_exempt] varchar(255) NOT NULL DEFAULT 'N',
    [ticket] int NOT NULL DEFAULT 0
);

CREATE TABLE [orders_unique] (
    [unique_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [terminal] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [pending_options] (
    [datetime_inserted] datetime NULL,
    [id] int NOT NULL DEFAULT 0,
    [invoice_id] int NOT NULL DEFAULT 0,
    [modifier] varchar(255) NOT NULL DEFAULT '',
    [option_name] varchar(255) NOT NULL DEFAULT '',
    [optionid] int NOT NULL DEFAULT 0,
    [oriprice] decimal(18,2) NOT NULL DEFAULT 0,
    [oriuniqueid] int NOT NULL DEFAULT 0,
    [price] decimal(18,2) NOT NULL DEFAULT 0,
    [print_priority] int NOT NULL DEFAULT 0,
    [qty_mod] int NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT 'O',
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [timestamp] bigint NOT NULL DEFAULT 0,
    [unique_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [pending_order] (
    [count_sales] varchar(255) NOT NULL DEFAULT 'Y',
    [coup_used] varchar(255) NOT NULL DEFAULT 'N',
    [datetime_inserted] datetime NULL,
    [datetime_printed] datetime NULL,
    [datetime_sold] datetime NULL,
    [discounted] varchar(255) NOT NULL DEFAULT 'N',
    [eod_status] varchar(255) NOT NULL DEFAULT 'O',
    [fired] varchar(255) NOT NULL DEFAULT 'N',
    [giftcard_id] int NOT NULL DEFAULT 0,
    [giftcard_value] decimal(18,2) NOT NULL DEFAULT 0,
    [group_id] int NOT NULL DEFAULT 0,
    [id] int NOT NULL DEFAULT 0,
    [invoice_id] int NOT NULL DEFAULT 0,
    [isapp] varchar(255) NOT NULL DEFAULT '',
    [iscomped] varchar(255) NOT NULL DEFAULT 'N',
    [item_id] int NOT NULL DEFAULT 0,
    [item_name] varchar(255) NOT NULL DEFAULT '',
    [item_price] decimal(18,2) NOT NULL DEFAULT 0,
    [itemid] int NOT NULL DEFAULT 0,
    [kitchen_id] int NOT NULL DEFAULT 0,
    [order_date] varchar(50) NOT NULL DEFAULT '',
    [order_id] int NOT NULL DEFAULT 0,
    [oriprice] decimal(18,2) NOT NULL DEFAULT 0,
    [oriuniqueid] int NOT NULL DEFAULT 0,
    [price] decimal(18,2) NOT NULL DEFAULT 0,
    [print_priority] int NOT NULL DEFAULT 0,
    [printed] varchar(255) NOT NULL DEFAULT 'N',
    [printer1] int NOT NULL DEFAULT 0,
    [printer2] int NOT NULL DEFAULT 0,
    [quantity] decimal(18,2) NOT NULL DEFAULT 0,
    [remove] varchar(255) NOT NULL DEFAULT 'N',
    [scanned] varchar(255) NOT NULL DEFAULT 'N',
    [seat] int NOT NULL DEFAULT 0,
    [special_id] int NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT 'O',
    [taxcode] int NOT NULL DEFAULT 0,
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [ticket] int NOT NULL DEFAULT 1,
    [time_fired] bigint NOT NULL DEFAULT 0,
    [time_printed] bigint NOT NULL DEFAULT 0,
    [time_to_fire] bigint NOT NULL DEFAULT 0,
    [timestamp] bigint NOT NULL DEFAULT 0,
    [to_transfer] varchar(255) NOT NULL DEFAULT 'N',
    [unique_id] int NOT NULL DEFAULT 0,
    [user_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [printer_receipts] (
    [receipt_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [barcode] varchar(255) NOT NULL DEFAULT '',
    [image] varchar(max) NOT NULL DEFAULT '',
    [kitchen_id] int NOT NULL DEFAULT 0,
    [printer_name] varchar(255) NOT NULL DEFAULT '',
    [receipt] varchar(max) NOT NULL DEFAULT '',
    [redirect] varchar(255) NOT NULL DEFAULT 'N',
    [retry] int NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT 'O',
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [time] varchar(50) NOT NULL DEFAULT '',
    [type] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [printer_receipts_driver] (
    [employee_id] int NOT NULL DEFAULT 0,
    [invoice_id] int NOT NULL DEFAULT 0,
    [kitchen_id] int NOT NULL DEFAULT 0,
    [kitchen_out] int NOT NULL DEFAULT 0,
    [method] varchar(255) NOT NULL DEFAULT '',
    [order_id] int NOT NULL DEFAULT 0,
    [printer_name] varchar(255) NOT NULL DEFAULT '',
    [row_id] int NOT NULL DEFAULT 0,
    [seat_num] int NOT NULL DEFAULT 0,
    [station_id] int NOT NULL DEFAULT 0,
    [station_name] varchar(255) NOT NULL DEFAULT '',
    [status] varchar(255) NOT NULL DEFAULT '',
    [table_id] int NOT NULL DEFAULT 0,
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [total_items] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [printer_receipts_timed] (
    [receipt_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [kitchen_id] int NOT NULL DEFAULT 0,
    [printer_name] varchar(255) NOT NULL DEFAULT '',
    [receipt] varchar(max) NOT NULL DEFAULT '',
    [status] varchar(255) NOT NULL DEFAULT 'O',
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [time] varchar(50) NOT NULL DEFAULT '',
    [time_to_print] bigint NOT NULL DEFAULT 0,
    [type] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [printers] (
    [display_name] varchar(255) NOT NULL DEFAULT '',
    [kitchen_id] int NOT NULL DEFAULT 0,
    [printer_name] varchar(255) NOT NULL DEFAULT '',
    [send_expo] varchar(255) NOT NULL DEFAULT '',
    [type] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [receipt_lines] (
    [line_num] int NOT NULL DEFAULT 0,
    [line_text] varchar(max) NOT NULL DEFAULT ''
);

CREATE TABLE [refunds] (
    [admin_id] int NOT NULL DEFAULT 0,
    [amount] decimal(18,2) NOT NULL DEFAULT 0,
    [eod_status] varchar(255) NOT NULL DEFAULT 'O',
    [reason] varchar(255) NOT NULL DEFAULT '',
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [timestamp] bigint NOT NULL DEFAULT 0,
    [type] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [sales_items] (
    [date] varchar(50) NOT NULL DEFAULT '',
    [employee_id] int NOT NULL DEFAULT 0,
    [eod_status] varchar(255) NOT NULL DEFAULT 'O',
    [invoice_id] int NOT NULL DEFAULT 0,
    [item_id] int NOT NULL DEFAULT 0,
    [options] decimal(18,2) NOT NULL DEFAULT 0,
    [price] decimal(18,2) NOT NULL DEFAULT 0,
    [qty] decimal(18,2) NOT NULL DEFAULT 0,
    [timestamp_sold] bigint NOT NULL DEFAULT 0
);

CREATE TABLE [settings_api] (
    [api_id] varchar(255) NOT NULL DEFAULT '',
    [api_key] varbinary(max) NULL,
    [api_url] varchar(255) NOT NULL DEFAULT '',
    [location_id] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [settings_backup] (
    [backup_enabled] varchar(255) NOT NULL DEFAULT 'N',
    [backup_location] varchar(255) NOT NULL DEFAULT '',
    [num_retain] varchar(255) NOT NULL DEFAULT '0'
);

CREATE TABLE [settings_kds] (
    [kds_on_order] varchar(255) NOT NULL DEFAULT 'N'
);

CREATE TABLE [settings_notifications] (
    [action_path] varchar(255) NOT NULL DEFAULT '',
    [active] varchar(255) NOT NULL DEFAULT 'N',
    [db_database] varchar(255) NOT NULL DEFAULT '',
    [db_password] varchar(255) NOT NULL DEFAULT '',
    [db_server] varchar(255) NOT NULL DEFAULT '',
    [db_username] varchar(255) NOT NULL DEFAULT '',
    [terminal] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [settings_online] (
    [db_custdb] varchar(255) NOT NULL DEFAULT '',
    [db_database] varchar(255) NOT NULL DEFAULT '',
    [db_password] varchar(255) NOT NULL DEFAULT '',
    [db_server] varchar(255) NOT NULL DEFAULT '',
    [db_username] varchar(255) NOT NULL DEFAULT '',
    [online_active] varchar(255) NOT NULL DEFAULT 'N',
    [printer1] varchar(255) NOT NULL DEFAULT '',
    [printer10] varchar(255) NOT NULL DEFAULT '',
    [printer2] varchar(255) NOT NULL DEFAULT '',
    [printer3] varchar(255) NOT NULL DEFAULT '',
    [printer4] varchar(255) NOT NULL DEFAULT '',
    [printer5] varchar(255) NOT NULL DEFAULT '',
    [printer6] varchar(255) NOT NULL DEFAULT '',
    [printer7] varchar(255) NOT NULL DEFAULT '',
    [printer8] varchar(255) NOT NULL DEFAULT '',
    [printer9] varchar(255) NOT NULL DEFAULT '',
    [terminal] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [settings_pos] (
    [accept_cash] varchar(255) NOT NULL DEFAULT 'N',
    [accept_check] varchar(255) NOT NULL DEFAULT 'N',
    [accept_credit] varchar(255) NOT NULL DEFAULT 'N',
    [accept_ebt] varchar(255) NOT NULL DEFAULT 'N',
    [accept_giftcard] varchar(255) NOT NULL DEFAULT 'N',
    [accept_giftcert] varchar(255) NOT NULL DEFAULT 'N',
    [accesskey] varchar(255) NOT NULL DEFAULT '',
    [accounts_cash_basis] varchar(255) NOT NULL DEFAULT 'N',
    [address1] varchar(255) NOT NULL DEFAULT '',
    [address2] varchar(255) NOT NULL DEFAULT '',
    [allow_batch] varchar(255) NOT NULL DEFAULT 'Y',
    [assign_sections] varchar(255) NOT NULL DEFAULT 'N',
    [auto_batch] varchar(255) NOT NULL DEFAULT 'N',
    [auto_clock_out] varchar(255) NOT NULL DEFAULT '12',
    [auto_fire1] varchar(255) NOT NULL DEFAULT 'N',
    [auto_fire10] varchar(255) NOT NULL DEFAULT 'N',
    [auto_fire2] varchar(255) NOT NULL DEFAULT 'N',
    [auto_fire3] varchar(255) NOT NULL DEFAULT 'N',
    [auto_fire4] varchar(255) NOT NULL DEFAULT 'N',
    [auto_fire5] varchar(255) NOT NULL DEFAULT 'N',
    [auto_fire6] varchar(255) NOT NULL DEFAULT 'N',
    [auto_fire7] varchar(255) NOT NULL DEFAULT 'N',
    [auto_fire8] varchar(255) NOT NULL DEFAULT 'N',
    [auto_fire9] varchar(255) NOT NULL DEFAULT 'N',
    [bank_bar] varchar(255) NOT NULL DEFAULT 'N',
    [bank_category_report] varchar(255) NOT NULL DEFAULT 'N',
    [bank_close_custom] varchar(255) NOT NULL DEFAULT 'N',
    [bank_delivery] varchar(255) NOT NULL DEFAULT 'N',
    [bank_dinein] varchar(255) NOT NULL DEFAULT 'N',
    [bank_show_all_cash] varchar(255) NOT NULL DEFAULT 'N',
    [bank_show_all_credit] varchar(255) NOT NULL DEFAULT 'N',
    [bank_table] varchar(255) NOT NULL DEFAULT 'N',
    [bank_takeout] varchar(255) NOT NULL DEFAULT 'N',
    [banks_starting] varchar(255) NOT NULL DEFAULT 'N',
    [btn_amount1] varchar(255) NOT NULL DEFAULT '0',
    [btn_amount2] varchar(255) NOT NULL DEFAULT '0',
    [btn_amount3] varchar(255) NOT NULL DEFAULT '0',
    [btn_amount4] varchar(255) NOT NULL DEFAULT '0',
    [btn_amount5] varchar(255) NOT NULL DEFAULT '0',
    [btn_amount6] varchar(255) NOT NULL DEFAULT '0',
    [btn_amount7] varchar(255) NOT NULL DEFAULT '0',
    [btn_amount8] varchar(255) NOT NULL DEFAULT '0',
    [btn_amount9] varchar(255) NOT NULL DEFAULT '0',
    [btnhalf] varchar(255) NOT NULL DEFAULT 'N',
    [btnhalf_alt] varchar(255) NOT NULL DEFAULT '0',
    [btnquarter] varchar(255) NOT NULL DEFAULT 'N',
    [btnquarter_alt] varchar(255) NOT NULL DEFAULT '0',
    [btnthird] varchar(255) NOT NULL DEFAULT 'N',
    [btnthird_alt] varchar(255) NOT NULL DEFAULT '0',
    [caller_id] varchar(255) NOT NULL DEFAULT 'N',
    [caller_id_delivery] varchar(255) NOT NULL DEFAULT 'N',
    [caller_id_takeout] varchar(255) NOT NULL DEFAULT 'N',
    [cancel_dt] varchar(255) NOT NULL DEFAULT 'N',
    [card_auth_amt] varchar(255) NOT NULL DEFAULT '0',
    [change_tip] varchar(255) NOT NULL DEFAULT '',
    [check_manager] varchar(255) NOT NULL DEFAULT 'N',
    [check_over] varchar(255) NOT NULL DEFAULT '0',
    [check_over_allow] varchar(255) NOT NULL DEFAULT 'N',
    [city] varchar(255) NOT NULL DEFAULT '',
    [claim_tips] varchar(255) NOT NULL DEFAULT '',
    [clock_bank_check] varchar(255) NOT NULL DEFAULT '',
    [clock_card_override] varchar(255) NOT NULL DEFAULT 'N',
    [clock_msg] varchar(255) NOT NULL DEFAULT '',
    [clock_print] varchar(255) NOT NULL DEFAULT 'N',
    [clock_slip_detailed] varchar(255) NOT NULL DEFAULT 'N',
    [credit] varchar(255) NOT NULL DEFAULT 'N',
    [credit_auth] varchar(255) NOT NULL DEFAULT 'N',
    [credit_dups] varchar(255) NOT NULL DEFAULT 'N',
    [credit_sig_show] varchar(255) NOT NULL DEFAULT 'N',
    [credit_timeout] varchar(255) NOT NULL DEFAULT '60000',
    [credit_tip_per_rest] varchar(255) NOT NULL DEFAULT '0',
    [credit_tip_show] varchar(255) NOT NULL DEFAULT '',
    [custom_item_override] varchar(255) NOT NULL DEFAULT 'N',
    [custom_override] varchar(255) NOT NULL DEFAULT 'N',
    [default_area] varchar(255) NOT NULL DEFAULT '',
    [default_city] varchar(255) NOT NULL DEFAULT '',
    [default_customer] varchar(255) NOT NULL DEFAULT 'N',
    [default_state] varchar(255) NOT NULL DEFAULT '',
    [default_zip] varchar(255) NOT NULL DEFAULT '',
    [delivery] varchar(255) NOT NULL DEFAULT 'N',
    [deliveryfee] varchar(255) NOT NULL DEFAULT '0',
    [deliveryfeetax] varchar(255) NOT NULL DEFAULT '',
    [deliveryfeetype] varchar(255) NOT NULL DEFAULT '',
    [deposit_auto_log] varchar(255) NOT NULL DEFAULT 'N',
    [deposit_tax] varchar(255) NOT NULL DEFAULT 'N',
    [deposit_taxcode] varchar(255) NOT NULL DEFAULT '0',
    [drinkperguest] varchar(255) NOT NULL DEFAULT 'N',
    [driver_banks] varchar(255) NOT NULL DEFAULT 'N',
    [driver_delivery_fees] varchar(255) NOT NULL DEFAULT 'N',
    [dt_simple] varchar(255) NOT NULL DEFAULT 'N',
    [endofday_print_prompt] varchar(255) NOT NULL DEFAULT 'N',
    [engonly_station1] varchar(255) NOT NULL DEFAULT '',
    [engonly_station2] varchar(255) NOT NULL DEFAULT '',
    [engonly_station3] varchar(255) NOT NULL DEFAULT '',
    [engonly_station4] varchar(255) NOT NULL DEFAULT '',
    [engonly_station5] varchar(255) NOT NULL DEFAULT '',
    [engonly_station6] varchar(255) NOT NULL DEFAULT '',
    [eod_account] varchar(255) NOT NULL DEFAULT 'N',
    [eod_cat] varchar(255) NOT NULL DEFAULT 'N',
    [eod_clock] varchar(255) NOT NULL DEFAULT 'N',
    [eod_comp] varchar(255) NOT NULL DEFAULT 'N',
    [eod_comp_emp] varchar(255) NOT NULL DEFAULT 'N',
    [eod_comp_mgr] varchar(255) NOT NULL DEFAULT 'N',
    [eod_coup] varchar(255) NOT NULL DEFAULT 'N',
    [eod_fee] varchar(255) NOT NULL DEFAULT 'N',
    [eod_hourly] varchar(255) NOT NULL DEFAULT 'N',
    [eod_labor] varchar(255) NOT NULL DEFAULT 'N',
    [eod_open] varchar(255) NOT NULL DEFAULT 'N',
    [eod_pay_outs] varchar(255) NOT NULL DEFAULT 'N',
    [eod_pre] varchar(255) NOT NULL DEFAULT 'N',
    [eod_print] varchar(255) NOT NULL DEFAULT 'N',
    [eod_remove_emp] varchar(255) NOT NULL DEFAULT 'N',
    [eod_remove_mgr] varchar(255) NOT NULL DEFAULT 'N',
    [expo_immediate] varchar(255) NOT NULL DEFAULT 'N',
    [fee_group] varchar(255) NOT NULL DEFAULT 'N',
    [fee_group_default] varchar(255) NOT NULL DEFAULT '0',
    [fees_sales] varchar(255) NOT NULL DEFAULT 'N',
    [fire_send] varchar(255) NOT NULL DEFAULT 'N',
    [for_here_name] varchar(255) NOT NULL DEFAULT 'N',
    [for_here_number] varchar(255) NOT NULL DEFAULT 'N',
    [giftcard_manager] varchar(255) NOT NULL DEFAULT 'N',
    [giftcard_over] varchar(255) NOT NULL DEFAULT 'N',
    [giftcard_proc] varchar(255) NOT NULL DEFAULT 'N',
    [giftcard_swipe] varchar(255) NOT NULL DEFAULT 'N',
    [giftcard_tips] varchar(255) NOT NULL DEFAULT 'N',
    [gratuity_amt] varchar(255) NOT NULL DEFAULT '0',
    [gratuity_slip] varchar(255) NOT NULL DEFAULT '',
    [gratuitytax] varchar(255) NOT NULL DEFAULT '',
    [group_till] varchar(255) NOT NULL DEFAULT 'N',
    [kds_expo] varchar(255) NOT NULL DEFAULT '0',
    [kds_station1] varchar(255) NOT NULL DEFAULT '',
    [kds_station2] varchar(255) NOT NULL DEFAULT '',
    [kds_station3] varchar(255) NOT NULL DEFAULT '',
    [kds_station4] varchar(255) NOT NULL DEFAULT '',
    [kds_station5] varchar(255) NOT NULL DEFAULT '',
    [kds_station6] varchar(255) NOT NULL DEFAULT '',
    [kds_system] varchar(255) NOT NULL DEFAULT 'N',
    [kitchen_edit_ticket] varchar(255) NOT NULL DEFAULT 'N',
    [kitchen_group] varchar(255) NOT NULL DEFAULT 'N',
    [kitchen_popup] varchar(255) NOT NULL DEFAULT 'N',
    [kitchen_red] varchar(255) NOT NULL DEFAULT '',
    [last_backup] varchar(255) NOT NULL DEFAULT '',
    [no_mod_print_priority] varchar(255) NOT NULL DEFAULT '0',
    [numguests] varchar(255) NOT NULL DEFAULT 'N',
    [numguests_bar] varchar(255) NOT NULL DEFAULT 'N',
    [offline_credit] varchar(255) NOT NULL DEFAULT 'N',
    [option_sort_horizontal] varchar(255) NOT NULL DEFAULT 'N',
    [options] varchar(255) NOT NULL DEFAULT '',
    [override_add_fingerprint] varchar(255) NOT NULL DEFAULT 'N',
    [override_batch] varchar(255) NOT NULL DEFAULT 'N',
    [override_comps] varchar(255) NOT NULL DEFAULT 'N',
    [override_credit_void] varchar(255) NOT NULL DEFAULT 'N',
    [override_custom_item_price] varchar(255) NOT NULL DEFAULT 'N',
    [override_custom_option_price] varchar(255) NOT NULL DEFAULT 'N',
    [override_customers] varchar(255) NOT NULL DEFAULT 'N',
    [override_default_job] varchar(255) NOT NULL DEFAULT 'N',
    [override_delivery_address] varchar(255) NOT NULL DEFAULT 'N',
    [override_delivery_cancel] varchar(255) NOT NULL DEFAULT 'N',
    [override_delivery_fail] varchar(255) NOT NULL DEFAULT 'N',
    [override_depleted] varchar(255) NOT NULL DEFAULT 'N',
    [override_drinks] varchar(255) NOT NULL DEFAULT 'N',
    [override_drive_cancel] varchar(255) NOT NULL DEFAULT 'N',
    [override_end_of_day] varchar(255) NOT NULL DEFAULT 'N',
    [override_exit] varchar(255) NOT NULL DEFAULT 'N',
    [override_gratuity] varchar(255) NOT NULL DEFAULT 'N',
    [override_menu] varchar(255) NOT NULL DEFAULT 'N',
    [override_no_sale] varchar(255) NOT NULL DEFAULT 'N',
    [override_petty] varchar(255) NOT NULL DEFAULT 'N',
    [override_price] varchar(255) NOT NULL DEFAULT 'N',
    [override_printer_error] varchar(255) NOT NULL DEFAULT 'N',
    [override_refund] varchar(255) NOT NULL DEFAULT 'N',
    [override_remove_item] varchar(255) NOT NULL DEFAULT 'N',
    [override_scale_items] varchar(255) NOT NULL DEFAULT 'N',
    [override_settings] varchar(255) NOT NULL DEFAULT '',
    [override_takeout_cancel] varchar(255) NOT NULL DEFAULT 'N',
    [override_times] varchar(255) NOT NULL DEFAULT 'N',
    [override_transfer] varchar(255) NOT NULL DEFAULT 'N',
    [override_view_trans] varchar(255) NOT NULL DEFAULT 'N',
    [override_void] varchar(255) NOT NULL DEFAULT 'N',
    [payment_confirm] varchar(255) NOT NULL DEFAULT 'N',
    [pending_checkout] varchar(255) NOT NULL DEFAULT 'N',
    [picked_up] varchar(255) NOT NULL DEFAULT '',
    [print_address] varchar(255) NOT NULL DEFAULT 'N',
    [print_auth] varchar(255) NOT NULL DEFAULT 'N',
    [print_banks_eod] varchar(255) NOT NULL DEFAULT 'N',
    [print_close_till] varchar(255) NOT NULL DEFAULT 'N',
    [print_options_comma] varchar(255) NOT NULL DEFAULT 'N',
    [print_scheduled_printer] varchar(255) NOT NULL DEFAULT '',
    [print_scheduled_time] varchar(255) NOT NULL DEFAULT '',
    [print_server_close] varchar(255) NOT NULL DEFAULT 'N',
    [printer_expo] varchar(255) NOT NULL DEFAULT '',
    [prompt_bar_print] varchar(255) NOT NULL DEFAULT 'N',
    [prompt_receipt] varchar(255) NOT NULL DEFAULT 'N',
    [prompt_refund] varchar(255) NOT NULL DEFAULT 'N',
    [prt_server_restart] varchar(255) NOT NULL DEFAULT 'N',
    [qs_cont] varchar(255) NOT NULL DEFAULT 'N',
    [qs_send] varchar(255) NOT NULL DEFAULT 'N',
    [qs_to_checkout] varchar(255) NOT NULL DEFAULT 'N',
    [quick_cash] varchar(255) NOT NULL DEFAULT 'N',
    [quick_cash_cfm] varchar(255) NOT NULL DEFAULT 'N',
    [quick_check] varchar(255) NOT NULL DEFAULT 'N',
    [quick_check_cfm] varchar(255) NOT NULL DEFAULT 'N',
    [quick_credit] varchar(255) NOT NULL DEFAULT 'N',
    [quick_credit_cfm] varchar(255) NOT NULL DEFAULT 'N',
    [quick_giftcard] varchar(255) NOT NULL DEFAULT 'N',
    [quick_giftcard_cfm] varchar(255) NOT NULL DEFAULT 'N',
    [quick_report_allowed] varchar(255) NOT NULL DEFAULT '0',
    [quick_report_times] varchar(255) NOT NULL DEFAULT '0',
    [receipt_box] varchar(255) NOT NULL DEFAULT 'N',
    [receipt_chars] varchar(255) NOT NULL DEFAULT '0',
    [receipt_credit_combined_guest] varchar(255) NOT NULL DEFAULT '0',
    [receipt_credit_combined_merchant] varchar(255) NOT NULL DEFAULT '0',
    [receipt_credit_guest] varchar(255) NOT NULL DEFAULT '0',
    [receipt_credit_merchant] varchar(255) NOT NULL DEFAULT '0',
    [receipt_final] varchar(255) NOT NULL DEFAULT '0',
    [receipt_final_credit] varchar(255) NOT NULL DEFAULT '0',
    [receipt_size] varchar(255) NOT NULL DEFAULT '',
    [receiptline] varchar(255) NOT NULL DEFAULT '',
    [refund_amount] varchar(255) NOT NULL DEFAULT '0',
    [refund_cash] varchar(255) NOT NULL DEFAULT 'N',
    [refund_check] varchar(255) NOT NULL DEFAULT 'N',
    [refund_giftcard] varchar(255) NOT NULL DEFAULT 'N',
    [regular_tax_name] varchar(255) NOT NULL DEFAULT '',
    [remove_reason] varchar(255) NOT NULL DEFAULT 'N',
    [repeat_items] varchar(255) NOT NULL DEFAULT 'N',
    [report_time] varchar(255) NOT NULL DEFAULT '',
    [require_fname] varchar(255) NOT NULL DEFAULT 'N',
    [require_lname] varchar(255) NOT NULL DEFAULT 'N',
    [require_phone] varchar(255) NOT NULL DEFAULT 'N',
    [reset_table] varchar(255) NOT NULL DEFAULT '',
    [restaurant_id] varchar(255) NOT NULL DEFAULT '',
    [restname] varchar(255) NOT NULL DEFAULT '',
    [restphone] varchar(255) NOT NULL DEFAULT '',
    [reverse_tax_name] varchar(255) NOT NULL DEFAULT '',
    [round_off] varchar(255) NOT NULL DEFAULT '0',
    [round_off_taxcode] varchar(255) NOT NULL DEFAULT '0',
    [sale_cash] varchar(255) NOT NULL DEFAULT 'N',
    [sale_check] varchar(255) NOT NULL DEFAULT 'N',
    [sale_credit] varchar(255) NOT NULL DEFAULT 'N',
    [sale_giftcard] varchar(255) NOT NULL DEFAULT 'N',
    [scanner] varchar(255) NOT NULL DEFAULT '',
    [sched_10] varchar(255) NOT NULL DEFAULT '0',
    [sched_100] varchar(255) NOT NULL DEFAULT '0',
    [sched_20] varchar(255) NOT NULL DEFAULT '0',
    [sched_30] varchar(255) NOT NULL DEFAULT '0',
    [sched_40] varchar(255) NOT NULL DEFAULT '0',
    [sched_50] varchar(255) NOT NULL DEFAULT '0',
    [sched_over] varchar(255) NOT NULL DEFAULT '0',
    [schedule] varchar(255) NOT NULL DEFAULT 'N',
    [seatnum1] varchar(255) NOT NULL DEFAULT '',
    [seatnum10] varchar(255) NOT NULL DEFAULT '',
    [seatnum2] varchar(255) NOT NULL DEFAULT '',
    [seatnum3] varchar(255) NOT NULL DEFAULT '',
    [seatnum4] varchar(255) NOT NULL DEFAULT '',
    [seatnum5] varchar(255) NOT NULL DEFAULT '',
    [seatnum6] varchar(255) NOT NULL DEFAULT '',
    [seatnum7] varchar(255) NOT NULL DEFAULT '',
    [seatnum8] varchar(255) NOT NULL DEFAULT '',
    [seatnum9] varchar(255) NOT NULL DEFAULT '',
    [server_accept_cash] varchar(255) NOT NULL DEFAULT '',
    [server_accept_check] varchar(255) NOT NULL DEFAULT '',
    [server_accept_credit] varchar(255) NOT NULL DEFAULT '',
    [server_accept_ebt] varchar(255) NOT NULL DEFAULT '',
    [server_accept_giftcard] varchar(255) NOT NULL DEFAULT '',
    [server_accept_giftcert] varchar(255) NOT NULL DEFAULT '',
    [server_check] varchar(255) NOT NULL DEFAULT '',
    [show_footer] varchar(255) NOT NULL DEFAULT 'N',
    [show_options] varchar(255) NOT NULL DEFAULT '',
    [show_ordernum] varchar(255) NOT NULL DEFAULT 'N',
    [show_price] varchar(255) NOT NULL DEFAULT 'N',
    [showall_ordertype] varchar(255) NOT NULL DEFAULT 'N',
    [showall_timeset] varchar(255) NOT NULL DEFAULT 'N',
    [showall_unavailable] varchar(255) NOT NULL DEFAULT 'N',
    [smart_map] varchar(255) NOT NULL DEFAULT 'N',
    [state] varchar(255) NOT NULL DEFAULT '',
    [station] varchar(255) NOT NULL DEFAULT '',
    [station1] varchar(255) NOT NULL DEFAULT '',
    [station10] varchar(255) NOT NULL DEFAULT '',
    [station10_active] varchar(255) NOT NULL DEFAULT 'N',
    [station1_active] varchar(255) NOT NULL DEFAULT 'N',
    [station2] varchar(255) NOT NULL DEFAULT '',
    [station2_active] varchar(255) NOT NULL DEFAULT 'N',
    [station3] varchar(255) NOT NULL DEFAULT '',
    [station3_active] varchar(255) NOT NULL DEFAULT 'N',
    [station4] varchar(255) NOT NULL DEFAULT '',
    [station4_active] varchar(255) NOT NULL DEFAULT 'N',
    [station5] varchar(255) NOT NULL DEFAULT '',
    [station5_active] varchar(255) NOT NULL DEFAULT 'N',
    [station6] varchar(255) NOT NULL DEFAULT '',
    [station6_active] varchar(255) NOT NULL DEFAULT 'N',
    [station7] varchar(255) NOT NULL DEFAULT '',
    [station7_active] varchar(255) NOT NULL DEFAULT 'N',
    [station8] varchar(255) NOT NULL DEFAULT '',
    [station8_active] varchar(255) NOT NULL DEFAULT 'N',
    [station9] varchar(255) NOT NULL DEFAULT '',
    [station9_active] varchar(255) NOT NULL DEFAULT 'N',
    [suggested_tip] varchar(255) NOT NULL DEFAULT 'N',
    [suggested_tip1] varchar(255) NOT NULL DEFAULT '0',
    [suggested_tip2] varchar(255) NOT NULL DEFAULT '0',
    [suggested_tip3] varchar(255) NOT NULL DEFAULT '0',
    [tab_start_save] varchar(255) NOT NULL DEFAULT 'N',
    [takeout] varchar(255) NOT NULL DEFAULT 'N',
    [takeoutfee] varchar(255) NOT NULL DEFAULT '0',
    [takeoutfeetax] varchar(255) NOT NULL DEFAULT '',
    [takeoutfeetype] varchar(255) NOT NULL DEFAULT '',
    [till_start] varchar(255) NOT NULL DEFAULT '0',
    [till_total_line] varchar(255) NOT NULL DEFAULT 'N',
    [tip_after_credit] varchar(255) NOT NULL DEFAULT 'N',
    [tip_line_amex] varchar(255) NOT NULL DEFAULT '0',
    [tip_line_disc] varchar(255) NOT NULL DEFAULT '0',
    [tip_line_mc] varchar(255) NOT NULL DEFAULT '0',
    [tip_line_other] varchar(255) NOT NULL DEFAULT '0',
    [tip_line_visa] varchar(255) NOT NULL DEFAULT '0',
    [tip_percentage_over] varchar(255) NOT NULL DEFAULT '0',
    [tips_paycheck] varchar(255) NOT NULL DEFAULT 'N',
    [tips_paycheck_subzero] varchar(255) NOT NULL DEFAULT 'N',
    [togo_full] varchar(255) NOT NULL DEFAULT 'N',
    [togo_name] varchar(255) NOT NULL DEFAULT 'N',
    [transfer_bank] varchar(255) NOT NULL DEFAULT 'N',
    [valutec] varchar(255) NOT NULL DEFAULT 'N',
    [win_drivers_1] varchar(255) NOT NULL DEFAULT '',
    [win_drivers_10] varchar(255) NOT NULL DEFAULT '',
    [win_drivers_2] varchar(255) NOT NULL DEFAULT '',
    [win_drivers_3] varchar(255) NOT NULL DEFAULT '',
    [win_drivers_4] varchar(255) NOT NULL DEFAULT '',
    [win_drivers_5] varchar(255) NOT NULL DEFAULT '',
    [win_drivers_6] varchar(255) NOT NULL DEFAULT '',
    [win_drivers_7] varchar(255) NOT NULL DEFAULT '',
    [win_drivers_8] varchar(255) NOT NULL DEFAULT '',
    [win_drivers_9] varchar(255) NOT NULL DEFAULT '',
    [year_over_year] varchar(255) NOT NULL DEFAULT 'N',
    [zipcode] varchar(255) NOT NULL DEFAULT '',
    [after_send_table] varchar(255) NOT NULL DEFAULT '',
    [override_credit_reprint] varchar(255) NOT NULL DEFAULT 'N',
    [tip_confirm] varchar(255) NOT NULL DEFAULT 'N',
    [tip_receipt] varchar(255) NOT NULL DEFAULT 'N',
    [dinein_number] varchar(255) NOT NULL DEFAULT 'N',
    [takeout_number] varchar(255) NOT NULL DEFAULT 'N',
    [delivery_number] varchar(255) NOT NULL DEFAULT 'N',
    [bar_number] varchar(255) NOT NULL DEFAULT 'N'
);

CREATE TABLE [settings_tablet] (
    [max_connections] varchar(255) NOT NULL DEFAULT '0',
    [menu_editted] varchar(255) NOT NULL DEFAULT '',
    [new_connection_allowed] varchar(255) NOT NULL DEFAULT '',
    [new_connection_timeout] varchar(255) NOT NULL DEFAULT '0',
    [online_id] varchar(255) NOT NULL DEFAULT '0',
    [tablets] varchar(255) NOT NULL DEFAULT 'N'
);

CREATE TABLE [settings_terminals] (
    [terminal_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [always_till] varchar(255) NOT NULL DEFAULT 'N',
    [drawer1] varchar(255) NOT NULL DEFAULT '',
    [drawer2] varchar(255) NOT NULL DEFAULT '',
    [dual_drive_thru] varchar(255) NOT NULL DEFAULT 'N',
    [dual_drive_thru_separate] varchar(255) NOT NULL DEFAULT 'N',
    [dual_till] varchar(255) NOT NULL DEFAULT 'N',
    [external_display] varchar(255) NOT NULL DEFAULT 'N',
    [external_display_monitor] varchar(255) NOT NULL DEFAULT '0',
    [first_cat] varchar(255) NOT NULL DEFAULT '0',
    [first_section] varchar(255) NOT NULL DEFAULT '0',
    [has_till] varchar(255) NOT NULL DEFAULT 'N',
    [kds] varchar(255) NOT NULL DEFAULT 'N',
    [kitchen_selection] varchar(255) NOT NULL DEFAULT '',
    [num_printers] varchar(255) NOT NULL DEFAULT '0',
    [onscreen_keyboard] varchar(255) NOT NULL DEFAULT 'N',
    [pole_display] varchar(255) NOT NULL DEFAULT 'N',
    [pole_display_blink] varchar(255) NOT NULL DEFAULT 'N',
    [pole_display_line1] varchar(255) NOT NULL DEFAULT '',
    [pole_display_line2] varchar(255) NOT NULL DEFAULT '',
    [pole_display_name] varchar(255) NOT NULL DEFAULT '',
    [printer10_bar] varchar(255) NOT NULL DEFAULT '',
    [printer10_delivery] varchar(255) NOT NULL DEFAULT '',
    [printer10_dinein] varchar(255) NOT NULL DEFAULT '',
    [printer10_drivethru] varchar(255) NOT NULL DEFAULT '',
    [printer10_forhere] varchar(255) NOT NULL DEFAULT '',
    [printer10_table] varchar(255) NOT NULL DEFAULT '',
    [printer10_takeout] varchar(255) NOT NULL DEFAULT '',
    [printer10_togo] varchar(255) NOT NULL DEFAULT '',
    [printer1_bar] varchar(255) NOT NULL DEFAULT '',
    [printer1_delivery] varchar(255) NOT NULL DEFAULT '',
    [printer1_dinein] varchar(255) NOT NULL DEFAULT '',
    [printer1_drivethru] varchar(255) NOT NULL DEFAULT '',
    [printer1_forhere] varchar(255) NOT NULL DEFAULT '',
    [printer1_table] varchar(255) NOT NULL DEFAULT '',
    [printer1_takeout] varchar(255) NOT NULL DEFAULT '',
    [printer1_togo] varchar(255) NOT NULL DEFAULT '',
    [printer2_bar] varchar(255) NOT NULL DEFAULT '',
    [printer2_delivery] varchar(255) NOT NULL DEFAULT '',
    [printer2_dinein] varchar(255) NOT NULL DEFAULT '',
    [printer2_drivethru] varchar(255) NOT NULL DEFAULT '',
    [printer2_forhere] varchar(255) NOT NULL DEFAULT '',
    [printer2_table] varchar(255) NOT NULL DEFAULT '',
    [printer2_takeout] varchar(255) NOT NULL DEFAULT '',
    [printer2_togo] varchar(255) NOT NULL DEFAULT '',
    [printer3_bar] varchar(255) NOT NULL DEFAULT '',
    [printer3_delivery] varchar(255) NOT NULL DEFAULT '',
    [printer3_dinein] varchar(255) NOT NULL DEFAULT '',
    [printer3_drivethru] varchar(255) NOT NULL DEFAULT '',
    [printer3_forhere] varchar(255) NOT NULL DEFAULT '',
    [printer3_table] varchar(255) NOT NULL DEFAULT '',
    [printer3_takeout] varchar(255) NOT NULL DEFAULT '',
    [printer3_togo] varchar(255) NOT NULL DEFAULT '',
    [printer4_bar] varchar(255) NOT NULL DEFAULT '',
    [printer4_delivery] varchar(255) NOT NULL DEFAULT '',
    [printer4_dinein] varchar(255) NOT NULL DEFAULT '',
    [printer4_drivethru] varchar(255) NOT NULL DEFAULT '',
    [printer4_forhere] varchar(255) NOT NULL DEFAULT '',
    [printer4_table] varchar(255) NOT NULL DEFAULT '',
    [printer4_takeout] varchar(255) NOT NULL DEFAULT '',
    [printer4_togo] varchar(255) NOT NULL DEFAULT '',
    [printer5_bar] varchar(255) NOT NULL DEFAULT '',
    [printer5_delivery] varchar(255) NOT NULL DEFAULT '',
    [printer5_dinein] varchar(255) NOT NULL DEFAULT '',
    [printer5_drivethru] varchar(255) NOT NULL DEFAULT '',
    [printer5_forhere] varchar(255) NOT NULL DEFAULT '',
    [printer5_table] varchar(255) NOT NULL DEFAULT '',
    [printer5_takeout] varchar(255) NOT NULL DEFAULT '',
    [printer5_togo] varchar(255) NOT NULL DEFAULT '',
    [printer6_bar] varchar(255) NOT NULL DEFAULT '',
    [printer6_delivery] varchar(255) NOT NULL DEFAULT '',
    [printer6_dinein] varchar(255) NOT NULL DEFAULT '',
    [printer6_drivethru] varchar(255) NOT NULL DEFAULT '',
    [printer6_forhere] varchar(255) NOT NULL DEFAULT '',
    [printer6_table] varchar(255) NOT NULL DEFAULT '',
    [printer6_takeout] varchar(255) NOT NULL DEFAULT '',
    [printer6_togo] varchar(255) NOT NULL DEFAULT '',
    [printer7_bar] varchar(255) NOT NULL DEFAULT '',
    [printer7_delivery] varchar(255) NOT NULL DEFAULT '',
    [printer7_dinein] varchar(255) NOT NULL DEFAULT '',
    [printer7_drivethru] varchar(255) NOT NULL DEFAULT '',
    [printer7_forhere] varchar(255) NOT NULL DEFAULT '',
    [printer7_table] varchar(255) NOT NULL DEFAULT '',
    [printer7_takeout] varchar(255) NOT NULL DEFAULT '',
    [printer7_togo] varchar(255) NOT NULL DEFAULT '',
    [printer8_bar] varchar(255) NOT NULL DEFAULT '',
    [printer8_delivery] varchar(255) NOT NULL DEFAULT '',
    [printer8_dinein] varchar(255) NOT NULL DEFAULT '',
    [printer8_drivethru] varchar(255) NOT NULL DEFAULT '',
    [printer8_forhere] varchar(255) NOT NULL DEFAULT '',
    [printer8_table] varchar(255) NOT NULL DEFAULT '',
    [printer8_takeout] varchar(255) NOT NULL DEFAULT '',
    [printer8_togo] varchar(255) NOT NULL DEFAULT '',
    [printer9_bar] varchar(255) NOT NULL DEFAULT '',
    [printer9_delivery] varchar(255) NOT NULL DEFAULT '',
    [printer9_dinein] varchar(255) NOT NULL DEFAULT '',
    [printer9_drivethru] varchar(255) NOT NULL DEFAULT '',
    [printer9_forhere] varchar(255) NOT NULL DEFAULT '',
    [printer9_table] varchar(255) NOT NULL DEFAULT '',
    [printer9_takeout] varchar(255) NOT NULL DEFAULT '',
    [printer9_togo] varchar(255) NOT NULL DEFAULT '',
    [remove_override] varchar(255) NOT NULL DEFAULT 'N',
    [run_pccharge] varchar(255) NOT NULL DEFAULT 'N',
    [scale] varchar(255) NOT NULL DEFAULT 'N',
    [scale_name] varchar(255) NOT NULL DEFAULT '',
    [sign_off_after_order] varchar(255) NOT NULL DEFAULT 'N',
    [start_order] varchar(255) NOT NULL DEFAULT '',
    [station_bartab] varchar(255) NOT NULL DEFAULT 'N',
    [station_delivery] varchar(255) NOT NULL DEFAULT 'N',
    [station_dinein] varchar(255) NOT NULL DEFAULT 'N',
    [station_forhere] varchar(255) NOT NULL DEFAULT 'N',
    [station_printer] varchar(255) NOT NULL DEFAULT '',
    [station_tables] varchar(255) NOT NULL DEFAULT 'N',
    [station_takeout] varchar(255) NOT NULL DEFAULT 'N',
    [station_togo] varchar(255) NOT NULL DEFAULT 'N',
    [tabs_only_terminal] varchar(255) NOT NULL DEFAULT 'N',
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [till_terminal] varchar(255) NOT NULL DEFAULT '',
    [time_out] varchar(255) NOT NULL DEFAULT '0',
    [tip_line_always] varchar(255) NOT NULL DEFAULT 'N'
);

CREATE TABLE [settings_time] (
    [delivery] varchar(255) NOT NULL DEFAULT 'N',
    [takeout] varchar(255) NOT NULL DEFAULT 'N'
);

CREATE TABLE [settings_vip] (
    [hosted_db] varbinary(max) NULL,
    [hosted_location] varchar(255) NOT NULL DEFAULT '0',
    [hosted_pass] varbinary(max) NULL,
    [hosted_server] varbinary(max) NULL,
    [hosted_user] varbinary(max) NULL,
    [hosted_vip] varchar(255) NOT NULL DEFAULT 'N'
);

CREATE TABLE [tables_assign_sections] (
    [employee_id] int NOT NULL DEFAULT 0,
    [section_id] int NOT NULL DEFAULT 0,
    [section_name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [tables_info] (
    [table_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [address_id] int NOT NULL DEFAULT 0,
    [assigned_section] varchar(255) NOT NULL DEFAULT '',
    [closest_bar_printer] varchar(255) NOT NULL DEFAULT '',
    [customer_id] int NOT NULL DEFAULT 0,
    [fee_group] varchar(255) NOT NULL DEFAULT '',
    [numguests] int NOT NULL DEFAULT 0,
    [section] varchar(255) NOT NULL DEFAULT '',
    [server_id] int NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT '',
    [table_number] varchar(255) NOT NULL DEFAULT '',
    [type] varchar(255) NOT NULL DEFAULT '',
    [x] int NOT NULL DEFAULT 0,
    [y] int NOT NULL DEFAULT 0,
    [text] varchar(max) NOT NULL DEFAULT ''
);

CREATE TABLE [tables_orders] (
    [order_id] int NOT NULL DEFAULT 0,
    [table_id] int NOT NULL DEFAULT 0,
    [ticket_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [tables_sections] (
    [section_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [scale] decimal(18,2) NOT NULL DEFAULT 1,
    [section_name] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [tables_statuses] (
    [color] varchar(255) NOT NULL DEFAULT '',
    [status] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [tables_times] (
    [employee_id] int NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT '',
    [table_id] int NOT NULL DEFAULT 0,
    [timestamp] bigint NOT NULL DEFAULT 0
);

CREATE TABLE [tables_users] (
    [server_id] int NOT NULL DEFAULT 0,
    [table_id] int NOT NULL DEFAULT 0,
    [transfer] varchar(255) NOT NULL DEFAULT 'N',
    [user_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [tablet_connections] (
    [tablet_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [allow] varchar(255) NOT NULL DEFAULT '',
    [last_connected] varchar(50) NOT NULL DEFAULT '',
    [mac_address] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [tablet_printers] (
    [station] varchar(255) NOT NULL DEFAULT '',
    [dine_in] varchar(255) NOT NULL DEFAULT '',
    [takeout] varchar(255) NOT NULL DEFAULT '',
    [delivery] varchar(255) NOT NULL DEFAULT '',
    [table_order] varchar(255) NOT NULL DEFAULT '',
    [bar] varchar(255) NOT NULL DEFAULT '',
    [for_here] varchar(255) NOT NULL DEFAULT '',
    [to_go] varchar(255) NOT NULL DEFAULT '',
    [drive_thru] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [tablet_receipts] (
    [continue] varchar(255) NOT NULL DEFAULT '',
    [end] varchar(255) NOT NULL DEFAULT '',
    [order_id] int NOT NULL DEFAULT 0,
    [printed] varchar(255) NOT NULL DEFAULT '',
    [table_order] varchar(255) NOT NULL DEFAULT '',
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [void] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [tills_deposits] (
    [act_cash] decimal(18,2) NOT NULL DEFAULT 0,
    [act_check] decimal(18,2) NOT NULL DEFAULT 0,
    [act_credit] decimal(18,2) NOT NULL DEFAULT 0,
    [act_giftcard] decimal(18,2) NOT NULL DEFAULT 0,
    [date] varchar(50) NOT NULL DEFAULT '',
    [exp_cash] decimal(18,2) NOT NULL DEFAULT 0,
    [exp_check] decimal(18,2) NOT NULL DEFAULT 0,
    [exp_credit] decimal(18,2) NOT NULL DEFAULT 0,
    [exp_giftcard] decimal(18,2) NOT NULL DEFAULT 0,
    [ori_cash] decimal(18,2) NOT NULL DEFAULT 0,
    [safe_end] decimal(18,2) NOT NULL DEFAULT 0,
    [safe_start] decimal(18,2) NOT NULL DEFAULT 0
);

CREATE TABLE [tills_employees] (
    [cash_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [cash_tips] decimal(18,2) NOT NULL DEFAULT 0,
    [check_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [check_tips] decimal(18,2) NOT NULL DEFAULT 0,
    [credit_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [credit_tips] decimal(18,2) NOT NULL DEFAULT 0,
    [ebt_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [employee_id] int NOT NULL DEFAULT 0,
    [eod_status] varchar(255) NOT NULL DEFAULT 'O',
    [fee_group] varchar(255) NOT NULL DEFAULT '',
    [giftcard_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [giftcard_tips] decimal(18,2) NOT NULL DEFAULT 0,
    [giftcert_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [invoice_id] varchar(50) NOT NULL DEFAULT '',
    [log_id] int NOT NULL DEFAULT 0,
    [order_date] varchar(50) NOT NULL DEFAULT '',
    [order_id] int NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT 'O',
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [ticket] int NOT NULL DEFAULT 0,
    [tips] decimal(18,2) NOT NULL DEFAULT 0,
    [trans_date] varchar(255) NOT NULL DEFAULT '',
    [trans_datetime] datetime NULL
);

CREATE TABLE [tills_employees_log] (
    [log_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [cash_act] decimal(18,2) NOT NULL DEFAULT 0,
    [cash_read] decimal(18,2) NOT NULL DEFAULT 0,
    [check_act] decimal(18,2) NOT NULL DEFAULT 0,
    [check_read] decimal(18,2) NOT NULL DEFAULT 0,
    [credit_act] decimal(18,2) NOT NULL DEFAULT 0,
    [credit_read] decimal(18,2) NOT NULL DEFAULT 0,
    [date] varchar(50) NOT NULL DEFAULT '',
    [employee_id] int NOT NULL DEFAULT 0,
    [giftcard_act] decimal(18,2) NOT NULL DEFAULT 0,
    [giftcard_read] decimal(18,2) NOT NULL DEFAULT 0,
    [starting_amount] decimal(18,2) NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [tills_employees_starting] (
    [employee_id] int NOT NULL DEFAULT 0,
    [starting_amount] decimal(18,2) NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT 'O'
);

CREATE TABLE [tills_register] (
    [till_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [cash_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [check_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [close_date] varchar(50) NOT NULL DEFAULT '',
    [credit_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [employee_id] int NOT NULL DEFAULT 0,
    [giftcard_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [invoice_id] decimal(18,0) NOT NULL DEFAULT 0,
    [open_date] varchar(50) NOT NULL DEFAULT '',
    [register_id] int NOT NULL DEFAULT 0,
    [starting_funds] decimal(18,2) NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT 'O',
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [tips] decimal(18,2) NOT NULL DEFAULT 0,
    [trans_date] decimal(18,0) NOT NULL DEFAULT 0
);

CREATE TABLE [tills_register_log] (
    [cash_act] decimal(18,2) NOT NULL DEFAULT 0,
    [cash_read] decimal(18,2) NOT NULL DEFAULT 0,
    [check_act] decimal(18,2) NOT NULL DEFAULT 0,
    [check_read] decimal(18,2) NOT NULL DEFAULT 0,
    [credit_act] decimal(18,2) NOT NULL DEFAULT 0,
    [credit_read] decimal(18,2) NOT NULL DEFAULT 0,
    [date] varchar(50) NOT NULL DEFAULT '',
    [employee_id] int NOT NULL DEFAULT 0,
    [giftcard_act] decimal(18,2) NOT NULL DEFAULT 0,
    [giftcard_read] decimal(18,2) NOT NULL DEFAULT 0,
    [till_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [tills_register_trans] (
    [cash_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [cash_tips] decimal(18,2) NOT NULL DEFAULT 0,
    [check_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [check_tips] decimal(18,2) NOT NULL DEFAULT 0,
    [credit_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [credit_tips] decimal(18,2) NOT NULL DEFAULT 0,
    [ebt_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [employee_id] int NOT NULL DEFAULT 0,
    [eod_status] varchar(255) NOT NULL DEFAULT 'O',
    [fee_group] varchar(255) NOT NULL DEFAULT '',
    [giftcard_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [giftcard_tips] decimal(18,2) NOT NULL DEFAULT 0,
    [giftcert_paid] decimal(18,2) NOT NULL DEFAULT 0,
    [invoice_id] decimal(18,0) NOT NULL DEFAULT 0,
    [order_date] varchar(50) NOT NULL DEFAULT '',
    [order_id] int NOT NULL DEFAULT 0,
    [register_id] int NOT NULL DEFAULT 0,
    [status] varchar(255) NOT NULL DEFAULT 'O',
    [terminal] varchar(255) NOT NULL DEFAULT '',
    [ticket] int NOT NULL DEFAULT 0,
    [till_id] int NOT NULL DEFAULT 0,
    [tips] decimal(18,2) NOT NULL DEFAULT 0,
    [trans_date] varchar(255) NOT NULL DEFAULT '',
    [trans_datetime] datetime NULL
);

CREATE TABLE [tills_register_users] (
    [active] varchar(255) NOT NULL DEFAULT 'Y',
    [till_id] int NOT NULL DEFAULT 0,
    [user_id] int NOT NULL DEFAULT 0
);

CREATE TABLE [inventory_units_qty] (
    [unit_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [name] varchar(255) NOT NULL DEFAULT '',
    [abbr] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [inventory_units_vol_dry] (
    [unit_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [name] varchar(255) NOT NULL DEFAULT '',
    [abbr] varchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE [inventory_units_vol_liquid] (
    [unit_id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [name] varchar(255) NOT NULL DEFAULT '',
    [abbr] varchar(255) NOT NULL DEFAULT ''
);


-- One settings row per single-row settings table; settings_terminals rows are written by
-- frmSplash.LoadConfig for each terminal.
INSERT INTO settings_pos (restname, receipt_chars, report_time) VALUES ('', '42', '000000');
-- Customer 1 is the walk-in customer that the lookups leave out.
INSERT INTO customers (fname, lname, phone) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','Walk-in'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',''), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',''));
INSERT INTO settings_time (delivery, takeout) VALUES ('0', '0');
INSERT INTO settings_vip (hosted_vip) VALUES ('N');
INSERT INTO settings_tablet (max_connections) VALUES ('0');
INSERT INTO settings_online (online_active) VALUES ('N');
INSERT INTO settings_backup (backup_enabled) VALUES ('N');
INSERT INTO settings_kds (kds_on_order) VALUES ('N');
INSERT INTO employees_schedule_settings (early_limit, tardy_limit) VALUES (0, 0);
