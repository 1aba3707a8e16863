-- The local Access database's tables, for SQLite (the System.Data.OleDb stand-in in stubs/ opens
-- such a file). Only the tables and columns that the program's plain SQL names; columns that the
-- code reads by position stand in that order. Make a file: sqlite3 data.db < schema.sqlite.sql

-- DataAccess6.QueryHelper (dn.EditSession)
CREATE TABLE xsdsk (khmc TEXT, khdm TEXT, xsdno TEXT, saletype TEXT);
CREATE TABLE daysk (xsdno TEXT);
CREATE TABLE clkh (id INTEGER PRIMARY KEY, khmc TEXT, clrq DATETIME, yj DOUBLE, mj DOUBLE, je DOUBLE, khdm TEXT, bz TEXT, dz TEXT);

-- DataAccess10.QueryHelper (Reporting2.DataExportForm, gb.GridDataForm)
CREATE TABLE 采购单 (手提条码 TEXT, 单据日期 DATETIME);
CREATE TABLE 配置基本信息 (id INTEGER PRIMARY KEY, icngtm DATETIME, gicod TEXT, gibar TEXT, gipc DOUBLE, gidxj DOUBLE, girjj DOUBLE, gifzk TEXT, gipdg TEXT, girmk TEXT, 单据日期 DATETIME, 手提条码 TEXT);

-- ReportData.ReportDataLoader (Sales, hm.ReportForm, gc.SplitReportForm); the bill list's blank filler row
-- puts text into the first column of charge.*
CREATE TABLE charge (billidentity TEXT, billdate DATETIME, customerid TEXT, totalamount DOUBLE, realcash DOUBLE, debt DOUBLE);
CREATE TABLE chargedetail (billidentity TEXT, billdate DATETIME, goodsid TEXT);
CREATE TABLE base_goodsinfo (goodsid TEXT, goodsname TEXT);

-- Data.Access.DatabaseHelper (GridReports.ReportGridForm, RecordBrowser.RecordBrowserForm)
CREATE TABLE 进销存商品信息 (标示ID INTEGER, 货品编号 TEXT);
CREATE TABLE 进销存商品历史记录 (标示ID INTEGER, 货品编号 TEXT, 操作 TEXT);
CREATE TABLE 分类编码 (类别名称 TEXT, 开关 TEXT);
CREATE TABLE 配置编码 (颜色 TEXT, 分类 TEXT, 规格型号 TEXT);

-- Reporting.DataAccess12 (ReportViewer.ReportForm)
CREATE TABLE 编码数据库 (HS编码 TEXT, 品名 TEXT);
CREATE TABLE 部门分配 (员工 TEXT);

-- DataAccess2.DataAccessHelper.LoadTable (RecordBrowser.RecordBrowserForm, Inventory.MainForm)
CREATE TABLE ujh24 (thh TEXT, jpm TEXT, madf TEXT);
CREATE TABLE nay0a (thh TEXT, jpm TEXT, thi TEXT, urf TEXT, ufe TEXT, uxv TEXT, madf TEXT);
CREATE TABLE sq_supply (agupid TEXT, gyname TEXT);
CREATE TABLE sq_stock (agupid TEXT, sname TEXT);

-- App.Database2.PageRepository (cq.MainForm)
CREATE TABLE pages (code TEXT, title TEXT, url TEXT);
