-- Sample masters for company 1 (the shipped settings: company 1, store 101, staff 1).
insert into TANTO values (1, 1, '山田 太郎', 0, 1), (1, 2, '鈴木 花子', 4321, 2), (1, 3, '佐藤 次郎', 0, 1);
insert into TENPO values (1, 101, '本店'), (1, 102, '駅前店'), (1, 103, '郊外店');
insert into SIIRE values (1, 1001, 'ブランドＡ', 55), (1, 1002, 'ブランドＢ', 60), (1, 1003, 'ブランドＣ', 62.5);
insert into BUMON values (1, 10, '婦人服', 1, 0), (1, 20, '紳士服', 1, 1), (1, 30, '商品券', 2, 2);
insert into TAXMF values (1, 1, 8, 10, 20191001), (1, 2, 0, 0, 0);
insert into SONOTA values (1, 3, 1, '春夏'), (1, 3, 2, '秋冬'), (1, 3, 3, '通年');
