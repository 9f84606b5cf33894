-- A small SRM store database (from ../shared notes' srm_schema.sql, as far as the store's start screen, check-out,
-- check-in and Pull Items From Rack read and write it): two carriers, P-01 on the right conveyor (8), P-02 on the left one (1),
-- just arrived there (lock_new_target), so check-in offers Move Pallet to Rack.
CREATE TABLE supplier (id_supplier serial PRIMARY KEY, name_supplier varchar(100));
CREATE TABLE goods (id_good serial PRIMARY KEY, id_group int DEFAULT 0, id_supplier int REFERENCES supplier,
  good_name varchar(200), good_description varchar(400), itemnr varchar(50), extitemnr varchar(50), good_code varchar(50),
  height int DEFAULT 0, width int DEFAULT 0, depth int DEFAULT 0, weight int DEFAULT 0);
CREATE TABLE lc (id_lc serial PRIMARY KEY, description varchar(100), lock_new_target boolean DEFAULT false);
CREATE TABLE lc_code (id_lc int REFERENCES lc, lc_code varchar(50));
CREATE TABLE box (id_box serial PRIMARY KEY, id_lc int REFERENCES lc, id_good int REFERENCES goods,
  number_goods numeric(12,2) DEFAULT 0, description varchar(100), storage_date timestamp DEFAULT now());
CREATE TABLE stock_pos (id_stock_pos serial PRIMARY KEY, id_stock int, areanr int, xko int, yko int, zko int, side int);
CREATE TABLE stock_sub_pos (id_stock_sub_pos serial PRIMARY KEY, id_stock_pos int REFERENCES stock_pos, id_lc int REFERENCES lc, pdpos int DEFAULT 0);
CREATE TABLE conveyor (id_conveyor int PRIMARY KEY, code varchar(50), description varchar(100), conveyor_locked boolean DEFAULT false,
  started boolean DEFAULT false, orderstate int DEFAULT 0, mode int DEFAULT 0, idorder int, clear int DEFAULT 0);
CREATE TABLE stock_conveyor (id_stock_conveyor int PRIMARY KEY, type int);
CREATE TABLE lc_move (id_lc_move serial PRIMARY KEY, id_lc int REFERENCES lc, destconveyor int, destxko int, destyko int, destzko int,
  id_good int, order_state int, mode int, ack int, move_info varchar(200));
CREATE VIEW v_goods AS SELECT id_good, id_group, id_supplier, good_name, good_description, itemnr FROM goods;
CREATE VIEW v_stock_sub_pos AS SELECT ssp.id_stock_sub_pos, ssp.id_lc, sp.id_stock_pos, sp.id_stock, sp.areanr, sp.xko, sp.yko, sp.zko, sp.side, ssp.pdpos
  FROM stock_sub_pos ssp JOIN stock_pos sp USING (id_stock_pos);
CREATE VIEW v_lc AS SELECT lc.id_lc, lc.description, lc_code.lc_code, lc.lock_new_target FROM lc LEFT JOIN lc_code USING (id_lc);
CREATE VIEW v_lc_move AS SELECT id_lc_move, id_lc, destxko, destyko, destzko, destconveyor AS dest_conv FROM lc_move;
CREATE VIEW v_box AS SELECT b.id_box, b.id_good, b.id_lc, g.itemnr, g.good_name, g.good_description, b.number_goods
  FROM box b LEFT JOIN goods g USING (id_good);
CREATE VIEW v_goods_stock AS SELECT b.id_lc, b.id_box, g.id_good, g.id_supplier, g.good_name, g.good_description, s.name_supplier,
  b.number_goods, b.storage_date, lc.description AS description_lc, sp.xko, sp.yko, sp.zko, sp.side, g.itemnr
  FROM box b JOIN goods g USING (id_good) LEFT JOIN supplier s USING (id_supplier) LEFT JOIN lc USING (id_lc) LEFT JOIN v_stock_sub_pos sp USING (id_lc);
CREATE VIEW v_lc_in_stock AS SELECT lc.id_lc, lc.description, lc_code.lc_code, sp.areanr, sp.xko, sp.yko, sp.zko, sp.side
  FROM lc JOIN lc_code USING (id_lc) JOIN v_stock_sub_pos sp USING (id_lc);
CREATE FUNCTION genLcToDp(p_id_lc int, p_order_state int, p_mode int, p_ack int, p_id_good int, p_destconveyor int) RETURNS int AS $$
  INSERT INTO lc_move (id_lc, destconveyor, id_good, order_state, mode, ack, move_info)
  VALUES (p_id_lc, p_destconveyor, p_id_good, p_order_state, p_mode, p_ack, 'to conveyor ' || p_destconveyor) RETURNING id_lc_move;
$$ LANGUAGE sql;

INSERT INTO supplier (name_supplier) VALUES ('Acme Tools');
INSERT INTO goods (id_supplier, good_name, good_description, itemnr) VALUES
  (1, 'Cordless Drill', 'Cordless drill 18V', 'SRM1001'), (1, 'Safety Gloves', 'Safety gloves size L', 'SRM1002'), (1, 'Hard Hat', 'Hard hat white', 'SRM1004');
INSERT INTO lc (description, lock_new_target) VALUES ('Pallet P-01', false), ('Pallet P-02', true);
INSERT INTO lc_code (id_lc, lc_code) VALUES (1, 'LC001'), (2, 'LC002');
INSERT INTO box (id_lc, id_good, number_goods) VALUES (1, 1, 5), (1, 2, 20), (2, 3, 6);
INSERT INTO stock_pos (id_stock, areanr, xko, yko, zko, side) VALUES (1, 1, 3, 2, 1, 1);
INSERT INTO stock_sub_pos (id_stock_pos, id_lc) VALUES (1, 2);
INSERT INTO conveyor (id_conveyor, code, description) VALUES (8, 'LC001', 'Right conveyor'), (1, 'LC002', 'Left conveyor');
INSERT INTO stock_conveyor (id_stock_conveyor, type) VALUES (1, 1), (8, 2);
