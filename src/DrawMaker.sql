-- DrawMaker.db 的結構與資料 (取代 Access 的 DrawMaker.mdb；建置時以 sqlite3 產生於 App.exe 旁)
-- 印刷機：尺寸以「單位」計 (寸、吋 或 公分)；寬為長邊，長為進紙方向 (含咬口)
CREATE TABLE 印刷機 (
  機器名稱 TEXT NOT NULL PRIMARY KEY,
  單位 TEXT NOT NULL,
  最大寬 DOUBLE NOT NULL,
  最大長 DOUBLE NOT NULL,
  最小寬 DOUBLE NOT NULL,
  最小長 DOUBLE NOT NULL,
  咬口尺寸 DOUBLE NOT NULL
);
INSERT INTO 印刷機 VALUES ('全開機', '寸', 33.6, 23.7, 15.8, 11.2, 0.35);
INSERT INTO 印刷機 VALUES ('對開機', '寸', 24.4, 17.1, 9.2, 6.9, 0.33);
INSERT INTO 印刷機 VALUES ('菊全機', '吋', 40, 28, 19, 13.5, 0.4);
INSERT INTO 印刷機 VALUES ('四開機', '公分', 52, 37, 21, 14.5, 1);
-- 印工：印數 起印數~止印數 (含) 的每千張單價 (每色)
CREATE TABLE 印工 (
  ID INTEGER PRIMARY KEY,
  起印數 DOUBLE NOT NULL,
  止印數 DOUBLE NOT NULL,
  每千單價 CURRENCY NOT NULL
);
INSERT INTO 印工 VALUES (1, 0, 2999, 350);
INSERT INTO 印工 VALUES (2, 3000, 4999, 300);
INSERT INTO 印工 VALUES (3, 5000, 9999, 260);
INSERT INTO 印工 VALUES (4, 10000, 19999, 230);
INSERT INTO 印工 VALUES (5, 20000, 99999999, 200);
