-- A small sample: counter C01 with saved day parameters and issues in the last 30 days.
INSERT INTO med_category VALUES ('TAB', 'Tablets'), ('SYR', 'Syrups'), ('INJ', 'Injections');

INSERT INTO item VALUES
    ('IT001', 'Paracetamol 500mg', 'TAB', 10, 10),
    ('IT002', 'Amoxicillin 250mg', 'TAB', 10, 10),
    ('IT003', 'Cough Syrup 100ml', 'SYR', 1, 1),
    ('IT004', 'Ceftriaxone 1g', 'INJ', 1, 1);

INSERT INTO rack VALUES ('R1', 'Rack 1'), ('R2', 'Rack 2'), ('R3', 'Cold Store');

INSERT INTO store_reorder_params VALUES ('C01', 5, 30, 7, 10, 15);

INSERT INTO store_issue (si_counter, it_code, si_date, si_qty) VALUES
    ('C01', 'IT001', CURRENT_DATE - 25, 300),
    ('C01', 'IT001', CURRENT_DATE - 10, 300),
    ('C01', 'IT002', CURRENT_DATE - 20, 150),
    ('C01', 'IT003', CURRENT_DATE - 5, 60),
    ('C01', 'IT004', CURRENT_DATE - 2, 30);

INSERT INTO store_reorder_level (srl_counter, it_code, srl_min_qty, srl_max_qty, srl_min_reqty, srl_med_reqty, srl_max_reqty, rk_code)
VALUES ('C01', 'IT001', 100, 600, 140, 200, 300, 'R2');
