-- The Buddhist dictionary (Table_TuDien), which the build adds to each library file: the
-- dictionary window reads it from whichever library is open.
CREATE TABLE Buddhist (Viet TEXT COLLATE NOCASE, Nom TEXT, Detail TEXT);
INSERT INTO Buddhist VALUES
 ('Phật', '佛', 'Bậc giác ngộ'), ('Phật pháp', '佛法', 'Giáo pháp của Phật'),
 ('Bồ tát', '菩薩', 'Người cầu giác ngộ để cứu độ chúng sinh'), ('Niết bàn', '涅槃', 'Cảnh giới tịch diệt'),
 ('Bát nhã', '般若', 'Trí tuệ'), ('Tăng', '僧', 'Đoàn thể người xuất gia');
