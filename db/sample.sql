-- Sample rows dated from the current date. Hospital H01 is the signed-in one.
INSERT INTO patient VALUES
    ('0000000101', 'Anil Kumar',   'M', CURRENT_DATE - interval '40 years', CURRENT_DATE + time '09:15', 'N'),
    ('0000000102', 'Beena Thomas', 'F', CURRENT_DATE - interval '25 years', CURRENT_DATE + time '09:40', 'Y'),
    ('0000000103', 'Chandra Das',  'M', CURRENT_DATE - interval '61 years', CURRENT_DATE + time '10:05', 'N'),
    ('0000000104', 'Deepa Nair',   'F', CURRENT_DATE - interval '33 years', CURRENT_DATE - 5 + time '11:30', 'N');

INSERT INTO visit (ho_code, pt_no, vsd_date, do_code, doc_name, session_desc, vsn_token, counter_desc, barcode_printed) VALUES
    ('H01', '0000000101', CURRENT_DATE,     'D01', 'Ravi Menon', 'Morning', 1, 'Counter 1', 'N'),
    ('H01', '0000000102', CURRENT_DATE,     'D02', 'Sara Paul',  'Morning', 2, 'Counter 2', 'Y'),
    ('H01', '0000000103', CURRENT_DATE,     NULL,  NULL,         'Morning', 3, 'Counter 1', 'N'),
    ('H01', '0000000104', CURRENT_DATE - 5, 'D01', 'Ravi Menon', 'Evening', 7, 'Counter 2', 'N'),
    ('H02', '0000000104', CURRENT_DATE,     'D03', 'John Mathew', 'Morning', 1, 'Counter 1', 'N');

INSERT INTO insurance_policy (pt_no, tpaname, inc_desc, poc_name, policynumber, todate) VALUES
    ('0000000101', 'MediAssist', 'National Insurance', 'Family Floater', 'NI-1001', CURRENT_DATE + 300),
    ('0000000102', 'Paramount',  'United India',       'Individual Gold', 'UI-2001', CURRENT_DATE + 100),
    ('0000000102', 'MediAssist', 'Star Health',        'Senior Care',     'SH-2002', CURRENT_DATE + 200),
    ('0000000104', 'Paramount',  'Oriental Insurance', 'Group Health',    'OI-4001', CURRENT_DATE + 50),
    ('0000000104', 'Vidal',      'New India',          'Top Up',          'NA-4002', NULL);
