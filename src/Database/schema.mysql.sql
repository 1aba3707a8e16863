-- The MySQL server's tables, for MariaDB or MySQL: only the tables and columns that the program's
-- plain SQL names; columns that the code reads by position stand in that order. Table names are
-- written in two cases (cw_dahuan, CW_dahuan), so the server runs with lower_case_table_names=1.
-- Load it into an empty database: mariadb <database> < schema.mysql.sql

-- AccountData.AccountDataAccess (members; 编号 is numbered by the server, read back by max(编号))
CREATE TABLE IF NOT EXISTS huiyuanjibenxinxi (
    序号 INT, 注册日期 DATETIME, 账号 VARCHAR(100), 识别码 VARCHAR(100),
    编号 INT NOT NULL AUTO_INCREMENT PRIMARY KEY, 关键词 VARCHAR(100)
) CHARACTER SET utf8mb4;

-- OrderStore.OrderDataAccess (orders, read into Orders.OrderRecord by position)
CREATE TABLE IF NOT EXISTS cw_dahuan (
    XuHao INT, DaHuanShiJian DATETIME, DaHuanDanHao VARCHAR(100), BiaoMing VARCHAR(100),
    ZhangHao VARCHAR(100), DingDanZhuangTai VARCHAR(100)
) CHARACTER SET utf8mb4;

-- Orders.OrderRecord.BuildSummary
CREATE TABLE IF NOT EXISTS order_12345 (
    XuHao INT, TianJiaRiQi VARCHAR(50), DingDanHao VARCHAR(100), BiaoMing VARCHAR(100),
    ZhangHao VARCHAR(100), DingDanZhuangTai VARCHAR(100)
) CHARACTER SET utf8mb4;

-- App.Data.MySqlDataAccess (machine binding, read into Licensing.LicenseInfo by position; the
-- insert names no columns, so these six stand in its order)
CREATE TABLE IF NOT EXISTS VA_SaleK (
    id INT, CaoZuoYuanH VARCHAR(100), BuMenH VARCHAR(100), chrDaHuoH VARCHAR(50),
    chrGanKuanJinE VARCHAR(100), DaHuoH VARCHAR(100)
) CHARACTER SET utf8mb4;

-- aq.QuickLoginForm.ReadServerDate: the server's own date and time
CREATE OR REPLACE VIEW san_riqi AS SELECT 1 AS id, NOW() AS riqi;
