-- data\HanNomLib_ExtB.mdb: the "Khac" library, mostly CJK Extension B characters (the build adds
-- Buddhist.sql). Comparison reads Han_Viet from whichever library is open.
CREATE TABLE Nom_Viet (Viet TEXT COLLATE NOCASE, Nom TEXT, UniHex TEXT, [Check] BOOLEAN);
CREATE TABLE Han_Viet (Viet TEXT COLLATE NOCASE, Nom TEXT, UniHex TEXT, [Check] BOOLEAN);
INSERT INTO Nom_Viet VALUES
 ('người', '𠊛', 'EXTB2029B', -1), ('trời', '𡗶', 'EXTB215F6', -1), ('một', '𠬠', 'EXTB20B20', -1),
 ('đất', '𡐙', 'EXTB21419', -1), ('năm', '𠄼', 'EXTB2013C', -1), ('đã', '㐌', 'EXTA340C', 0);
