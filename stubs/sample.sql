-- Stand-in part: small sample data for the PostgreSQL stand-in of the company database.
insert into branmast values (1, 'MAIN'), (12, 'NORTH');

insert into icloca values (1, 10, 'Rack A', 0), (1, 11, 'Rack B', null), (12, 20, 'North Bay', 0), (1, 12, 'Old Store', 1);

insert into icitembrands values ('B1', 'Acme'), ('B2', 'Zenith');
insert into icitemctrl values ('C1', 'General');
insert into icitems values
    ('I001', 'Bolt', 'B1', 'C1', 'PCS', 0),
    ('I002', 'Nut', 'B2', 'C1', 'PCS', null),
    ('I003', 'Washer', 'B1', 'C1', 'BOX', 0),
    ('I004', 'Old Rivet', 'B2', 'C1', 'PCS', 1);

insert into icstocktypes values (1, 'Good'), (2, 'Damaged');

-- brancode, vochtype, vochno, vochdate, itemcode, locacode, stocktypecode, qty, drcrsign, holdqty, releaseqty, stcktran, iscancel
insert into wmstran values
    (1, 'WMSGRN', 1001, '2026-01-05', 'I001', 10, 1, 100, 1, 0, 0, 1, 0),
    (1, 'WMSISS', 1002, '2026-01-10', 'I001', 10, 1, 30, -1, 0, 0, 1, 0),
    (1, 'WMSGRN', 1003, '2026-01-12', 'I001', 11, 1, 15, 1, 0, 0, 1, null),
    (1, 'WMSGRN', 1004, '2026-01-12', 'I001', 11, 2, 5, 1, 0, 0, 1, 0),
    (1, 'WMSGRN', 1005, '2026-01-15', 'I001', 10, 1, 999, 1, 0, 0, 1, 1),
    (12, 'WMSGRN', 2001, '2026-01-06', 'I001', 20, 1, 40, 1, 0, 0, 1, 0),
    (1, 'WMSGRN', 1006, '2026-01-06', 'I002', 11, 1, 50, 1, 0, 0, 1, 0),
    (1, 'WMSISS', 1007, '2026-01-20', 'I002', 11, 1, 50, -1, 0, 0, 1, 0),
    (1, 'WMSOTW', 1008, '2026-02-01', 'I003', 10, 1, 20, 1, 20, 0, 1, 0),
    (1, 'WMSREL', 1009, '2026-02-03', 'I003', 10, 1, 0, 0, 0, 8, 0, 0);

insert into glmast values (1, 'WMSREL', 1009, '2026-02-03', 1008);
