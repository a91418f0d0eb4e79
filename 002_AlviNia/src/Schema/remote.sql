-- The remote MySQL databases that MiraZo reaches through AlviNia and MELRATRA.QueryMySQL, served by
-- MariaDB: hosted VIP (settings_vip hosted_*), online gift cards (My.Settings.online_gc_*), tablets
-- (frmLogin_Load), online orders and their customers (settings_online db_database / db_custdb) and
-- notifications (settings_notifications). Each setting may name this one database. Tables and columns
-- are those these jobs' SQL uses; dates are yyyyMMddHHmmss text, AES_ENCRYPT values are binary.

-- hosted VIP (VIPCard) and the online customers (frmLogin.OnlineOrderCheck, userID / vip_number / regdate)
CREATE TABLE customers (
  customer_id INT AUTO_INCREMENT PRIMARY KEY,
  userID INT,
  fname VARBINARY(256), lname VARBINARY(256), email VARBINARY(256), phone VARBINARY(256),
  address1 VARBINARY(256), address2 VARBINARY(256),
  city VARCHAR(64), state VARCHAR(32), zipcode VARCHAR(16),
  vip_number VARBINARY(256), regdate VARCHAR(14),
  active CHAR(1) NOT NULL DEFAULT 'Y'
);
CREATE TABLE customers_addresses (
  address_id INT AUTO_INCREMENT PRIMARY KEY,
  customer_id INT,
  address1 VARBINARY(256), address2 VARBINARY(256),
  city VARCHAR(64), state VARCHAR(32), zipcode VARCHAR(16), phone VARBINARY(256)
);
CREATE TABLE customers_vip (
  vip_card_id INT AUTO_INCREMENT PRIMARY KEY,
  customer_id INT NOT NULL,
  card_num VARCHAR(64) NOT NULL,
  percent_off INT NOT NULL DEFAULT 0
);
CREATE TABLE customers_vip_points (
  id INT AUTO_INCREMENT PRIMARY KEY,
  customer_id INT, points INT, date VARCHAR(14), points_id INT, order_id INT, location_id INT
);
CREATE TABLE customers_vip_points_used (
  id INT AUTO_INCREMENT PRIMARY KEY,
  customer_id INT, points INT, date VARCHAR(14), coupon_id INT, order_id INT, location_id INT
);
CREATE TABLE customers_vip_orders (
  id INT AUTO_INCREMENT PRIMARY KEY,
  customer_id INT, invoice_id INT, date VARCHAR(14), location_id INT, total DECIMAL(12,2)
);
CREATE TABLE customers_vip_points_qualifiers (
  points_id INT AUTO_INCREMENT PRIMARY KEY,
  type CHAR(1), points_received INT, points_condition DECIMAL(12,2), date VARCHAR(14)
);

-- online gift cards (AlviNia Cart.GiftcardNew/GiftcardAdd/UpdateGiftcardBalance, Orders.CreateGiftcardHistory)
CREATE TABLE giftcards (
  giftcard_id INT AUTO_INCREMENT PRIMARY KEY,
  giftcard_num VARBINARY(256),
  starting_amount DECIMAL(12,2), date_activated VARCHAR(14),
  employee_id INT, manager_id INT, customer_id INT,
  balance DECIMAL(12,2) NOT NULL DEFAULT 0,
  active CHAR(1) NOT NULL DEFAULT 'N'
);
CREATE TABLE giftcards_trans (
  trans_id INT AUTO_INCREMENT PRIMARY KEY,
  giftcard_id INT NOT NULL, amount DECIMAL(12,2) NOT NULL, date VARCHAR(14),
  employee_id INT, manager_id INT, status CHAR(1) NOT NULL, unique_id BIGINT NOT NULL DEFAULT 0
);

-- tablets: the connection limit of each site (frmLogin_Load)
CREATE TABLE tablet_connections (
  online_id INT PRIMARY KEY,
  max_connections INT NOT NULL DEFAULT 0,
  new_connection_timeout INT NOT NULL DEFAULT 0
);

-- online orders (frmLogin.OnlineOrderCheck)
CREATE TABLE updated (time_updated VARCHAR(14));
INSERT INTO updated (time_updated) VALUES ('');
CREATE TABLE orders_pending (
  id INT AUTO_INCREMENT PRIMARY KEY,
  method CHAR(1), paid CHAR(1), ready_date VARCHAR(14), customer_id INT, address_id INT,
  scheduled CHAR(1) NOT NULL DEFAULT 'N', tip DECIMAL(12,2) NOT NULL DEFAULT 0, status CHAR(1) NOT NULL DEFAULT 'W'
);
CREATE TABLE orders_pos (
  order_id INT PRIMARY KEY,
  invoice_id INT, terminal VARCHAR(32), billing_fname VARCHAR(64), billing_lname VARCHAR(64),
  order_address VARCHAR(128), order_city VARCHAR(64), order_state VARCHAR(32), order_zipcode VARCHAR(16),
  order_phone VARCHAR(32), order_date VARCHAR(14), ready_date VARCHAR(14), method CHAR(1),
  subtotal DECIMAL(12,2), taxtotal DECIMAL(12,2), grand_total DECIMAL(12,2), customer_id INT,
  status CHAR(1), credit_paid DECIMAL(12,2), online_invoice VARCHAR(32), notes TEXT
);
CREATE TABLE online_order (
  unique_id INT AUTO_INCREMENT PRIMARY KEY,
  id INT, terminal VARCHAR(32), itemID INT, quantity DECIMAL(12,2), special_id INT, status CHAR(1) NOT NULL DEFAULT 'O'
);
CREATE TABLE online_options (
  option_row INT AUTO_INCREMENT PRIMARY KEY,
  id INT, terminal VARCHAR(32), optionID INT, unique_id INT, qty_mod DECIMAL(12,2) NOT NULL DEFAULT 0,
  status CHAR(1) NOT NULL DEFAULT 'O'
);

-- notifications (frmLogin.NotificationsCheck)
CREATE TABLE notifications (
  id INT AUTO_INCREMENT PRIMARY KEY,
  email VARCHAR(256), subject VARCHAR(256), message TEXT
);
