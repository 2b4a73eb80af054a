-- Sample data: the slip the program shows when started on its own (slip 36, kind 2 入荷:
-- company 5, date 20070822, store 101, supplier 1, SEQ 1141) and the company-5 masters it names.
-- Load after schema.sql.

INSERT INTO SITZT (KAISYA, S_DATE, TENPO, KUBN, SIIRE, SEQ, GYO, DENP, DDATE, TANTO, MEMO, ITAK,
                   SORYO, NEBIKI, TKOSU, TDKEIN, TUKEIN, DELDATE)
VALUES (5, 20070822, 101, 2, 1, 1141, 0, 2001, 20070820, 10, '入荷サンプル', 0, 500, 0, 6, 7400, 14800, 0);

INSERT INTO SITZM (KAISYA, S_DATE, TENPO, KUBN, SIIRE, SEQ, DENP, MGYO, GYO, BGYO, JAN, HINBAN, MAKER,
                   BUMON, KISETU, SIZENO, COLONO, KOSU, DKIN, UKIN, DKEI, UKEI, DELDATE)
VALUES (5, 20070822, 101, 2, 1, 1141, 2001, 1, 1, 0, 4901234567894, 'BL-100', 1, 12, 1, 2, 3, 2, 1200, 2400, 2400, 4800, 0),
       (5, 20070822, 101, 2, 1, 1141, 2001, 1, 2, 0, 4901234567900, 'BL-100', 1, 12, 1, 3, 3, 1, 1200, 2400, 1200, 2400, 0),
       (5, 20070822, 101, 2, 1, 1141, 2001, 2, 3, 0, 4901234567917, 'SK-200', 1, 12, 1, 0, 5, 3, 1200, 2500, 3600, 7500, 0);

INSERT INTO TENPO (KAISYA, CD, NM) VALUES (5, 101, '本店');
INSERT INTO SIIRE (KAISYA, CD, NM) VALUES (5, 1, 'サンプル商事');
INSERT INTO TANTO (KAISYA, CD, NM) VALUES (5, 10, '山田 太郎');
INSERT INTO BUMON (KAISYA, CD, NM) VALUES (5, 12, '婦人服');
INSERT INTO MAKER (KAISYA, CD, NM) VALUES (5, 1, 'サンプルアパレル');

INSERT INTO SYOHN (KAISYA, TENPO, CD, NM, SSIZE, COLOR)
VALUES (5, 101, 4901234567894, 'ブラウス M 白', 'M', '白'),
       (5, 101, 4901234567900, 'ブラウス L 白', 'L', '白'),
       (5, 101, 4901234567917, 'スカート 黒', 'F', '黒');

-- MAIN 3 season, 6 size, 8 colour
INSERT INTO SNAME (KAISYA, MAIN, SUB, NM, VALUE1)
VALUES (5, 3, 1, '春夏', 0),
       (5, 6, 2, 'M', 0),
       (5, 6, 3, 'L', 0),
       (5, 8, 3, '白', 0),
       (5, 8, 5, '黒', 0);
