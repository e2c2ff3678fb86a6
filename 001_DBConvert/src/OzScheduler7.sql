-- OzScheduler7.sqlite の定義 (sqlite3 OzScheduler7.sqlite < OzScheduler7.sql)
CREATE TABLE アイテムマスター (アイテムNo INTEGER PRIMARY KEY, アイテム名 TEXT, 背景色 TEXT, 文字色 TEXT, 有効 BOOLEAN, 読みがな TEXT, 補助データタイプ INTEGER DEFAULT 0, 補助データ説明 TEXT DEFAULT '');
CREATE TABLE 予定データ (ID INTEGER PRIMARY KEY AUTOINCREMENT, 開始日時 DATETIME, 終了日時 DATETIME, アイテムNo INTEGER, 開始時動作 INTEGER, 開始時動作データ TEXT, 予告時間 INTEGER, 終了時動作 INTEGER, 終了時動作データ TEXT, コメント TEXT, アイテム補助データ TEXT DEFAULT '');
CREATE TABLE メモデータ (ID INTEGER PRIMARY KEY AUTOINCREMENT, 開始日 DATE, 終了日 DATE, メモNo INTEGER, メモ TEXT, データ TEXT DEFAULT '');
CREATE TABLE テンプレートマスター (テンプレートNo INTEGER PRIMARY KEY, 省略時 BOOLEAN, テンプレート名 TEXT);
CREATE TABLE 予定テンプレート (テンプレートNo INTEGER, 開始時刻 INTEGER, 終了時刻 INTEGER, アイテムNo INTEGER, 開始時動作 INTEGER, 開始時動作データ TEXT, 予告時間 INTEGER, 終了時動作 INTEGER, 終了時動作データ TEXT, コメント TEXT);
CREATE TABLE メモテンプレート (テンプレートNo INTEGER, メモNo INTEGER, メモ TEXT, データ TEXT);
CREATE TABLE 休日マスター (日付 DATE, 名称 TEXT);
CREATE TABLE 記念日マスター (日付 INTEGER, 名称 TEXT, 読み TEXT);
CREATE TABLE 固定タスク (タスクNo INTEGER, タスク名 TEXT, 時間 INTEGER, 動作 INTEGER, 動作データ TEXT, 休日 BOOLEAN, 平日 BOOLEAN, 月末 BOOLEAN, 曜日 BOOLEAN, 曜日データ TEXT, 週次データ TEXT, 日付 BOOLEAN, 日付データ TEXT, 有効 BOOLEAN);
CREATE TABLE デフォルトメモ (ID INTEGER PRIMARY KEY AUTOINCREMENT, メモ TEXT);
CREATE TABLE 動作マスター (動作No INTEGER PRIMARY KEY, 動作名称 TEXT);
