-- data\Number.dbf: year stems (ID = year Mod 10) and branches (ID = year Mod 12), the numerals
-- and the auto-replace table. Autocorrect is made by the program when absent.
CREATE TABLE NamALich_Can (ID INTEGER, Nom TEXT);
CREATE TABLE NamALich_Chi (ID INTEGER, Nom TEXT);
CREATE TABLE Numbers (Number TEXT COLLATE NOCASE, Nom TEXT);
CREATE TABLE AutoReplace (ID INTEGER, ID_Str TEXT, Nom TEXT, Detail TEXT);
INSERT INTO NamALich_Can VALUES (0, '庚'), (1, '辛'), (2, '壬'), (3, '癸'), (4, '甲'), (5, '乙'), (6, '丙'), (7, '丁'), (8, '戊'), (9, '己');
INSERT INTO NamALich_Chi VALUES (0, '申'), (1, '酉'), (2, '戌'), (3, '亥'), (4, '子'), (5, '丑'), (6, '寅'), (7, '卯'), (8, '辰'), (9, '巳'), (10, '午'), (11, '未');
INSERT INTO Numbers VALUES ('khong', '零'), ('mot', '一'), ('hai', '二'), ('ba', '三'), ('bon', '四'), ('nam', '五'), ('sau', '六'), ('bay', '七'),
 ('tam', '八'), ('chin', '九'), ('muoi', '十'), ('linh', '寧'), ('tram', '百'), ('nghin', '千'), ('trieu', '兆'), ('ty', '秭');
INSERT INTO AutoReplace VALUES
 (1, 'NMADP', '南無阿彌陀佛', 'Nam mô A Di Đà Phật'), (2, 'QTA', '觀世音', 'Quan Thế Âm'),
 (3, 'BN', '般若', 'Bát nhã'), (4, 'PP', '佛法', 'Phật pháp');
