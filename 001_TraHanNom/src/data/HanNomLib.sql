-- data\HanNomLib.dbf: the Nom-Viet and Han-Viet libraries (the build adds Buddhist.sql).
-- UniHex is the code point in hex; EXTA and EXTB mark CJK Extension A and B characters.
CREATE TABLE Nom_Viet (Viet TEXT COLLATE NOCASE, Nom TEXT, UniHex TEXT, [Check] BOOLEAN);
CREATE TABLE Han_Viet (Viet TEXT COLLATE NOCASE, Nom TEXT, UniHex TEXT, [Check] BOOLEAN);
INSERT INTO Nom_Viet VALUES
 ('người', '𠊛', 'EXTB2029B', -1), ('người', '㝵', 'EXTA3775', 0),
 ('trời', '𡗶', 'EXTB215F6', -1), ('đã', '㐌', 'EXTA340C', -1),
 ('một', '𠬠', 'EXTB20B20', -1), ('hai', '𠄩', 'EXTB20129', -1), ('đất', '𡐙', 'EXTB21419', -1),
 ('nước', '渃', '6E03', -1), ('nôm', '喃', '5583', -1),
 ('nam', '南', '5357', -1), ('nam', '男', '7537', -1), ('nam', '楠', '6960', 0), ('nam', '喃', '5583', 0),
 ('nam', '諵', '8AF5', 0), ('nam', '湳', '6E73', 0), ('nam', '蝻', '877B', 0), ('nam', '柟', '685F', 0),
 ('nam', '枏', '678F', 0), ('nam', '畘', '7558', 0), ('nam', '莮', '83AE', 0), ('nam', '婻', '5A7B', 0);
INSERT INTO Han_Viet VALUES
 ('nhân', '人', '4EBA', -1), ('nhân', '仁', '4EC1', -1), ('nhân', '因', '56E0', 0), ('nhân', '姻', '59FB', 0),
 ('thiên', '天', '5929', -1), ('thiên', '千', '5343', 0), ('phật', '佛', '4F5B', -1), ('tâm', '心', '5FC3', -1),
 ('nam', '南', '5357', -1), ('nam', '男', '7537', -1), ('nam', '楠', '6960', 0), ('nam', '喃', '5583', 0),
 ('nam', '諵', '8AF5', 0), ('nam', '湳', '6E73', 0), ('nam', '蝻', '877B', 0), ('nam', '柟', '685F', 0),
 ('nam', '枏', '678F', 0), ('nam', '畘', '7558', 0), ('nam', '莮', '83AE', 0), ('nam', '婻', '5A7B', 0);
