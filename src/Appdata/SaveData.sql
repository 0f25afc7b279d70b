CREATE TABLE BaziSavedata (id INTEGER PRIMARY KEY AUTOINCREMENT, 客户姓名 TEXT, 性别 TEXT, 省 TEXT, 市 TEXT, 县 TEXT, 输入经度 TEXT, 公历生日 TEXT, 是否真太阳时排盘 TEXT, 是否使用经度 TEXT, 八字 TEXT, 排盘日期 TEXT, 备注 TEXT);
CREATE TABLE BaziSaveGZ (id INTEGER PRIMARY KEY AUTOINCREMENT, 客户姓名 TEXT, 性别 TEXT, 八字 TEXT, 排盘日期 TEXT, 备注 TEXT);
CREATE TABLE FenyeMode_DIY (id INTEGER PRIMARY KEY AUTOINCREMENT, Count INTEGER, FenyeWX1 TEXT, FenyeTS1 INTEGER, FenyeWX2 TEXT, FenyeTS2 INTEGER, FenyeWX3 TEXT, FenyeTS3 INTEGER, FenyeWX4 TEXT, FenyeTS4 INTEGER);
INSERT INTO FenyeMode_DIY (Count, FenyeWX1, FenyeTS1, FenyeWX2, FenyeTS2, FenyeWX3, FenyeTS3, FenyeWX4, FenyeTS4) VALUES
(2, '壬水', 7, '癸水', 23, '', 0, '', 0),
(3, '癸水', 7, '庚金', 5, '己土', 18, '', 0),
(3, '艮土', 5, '丙火', 5, '甲木', 20, '', 0),
(2, '甲木', 7, '乙木', 23, '', 0, '', 0),
(3, '乙木', 7, '壬水', 5, '戊土', 18, '', 0),
(3, '戊土', 7, '庚金', 5, '丙火', 18, '', 0),
(2, '丙火', 7, '丁火', 23, '', 0, '', 0),
(3, '丁火', 7, '甲木', 5, '己土', 18, '', 0),
(3, '坤土', 5, '壬水', 5, '庚金', 20, '', 0),
(2, '庚金', 7, '辛金', 23, '', 0, '', 0),
(3, '辛金', 7, '丙火', 5, '戊土', 18, '', 0),
(3, '戊土', 5, '甲木', 5, '壬水', 20, '', 0);
