-- The tests' own rows, in hospitals T1 and T2. Numbers and names are laid out so that each search
-- mode picks a different set: TQ12 / Rose exactly, XTQ12 / Anna Rose at the end, TQ12X / Rose
-- Mary at the start, XTQ12X / Anna Rose Mary anywhere.
DELETE FROM THEATBOOK WHERE HO_CODE IN ('T1', 'T2');
DELETE FROM PATIENT WHERE PT_NO IN ('TQ12', 'XTQ12', 'TQ12X', 'XTQ12X', 'QT7');
DELETE FROM SURGEON WHERE DO_CODE = 'TS1';

INSERT INTO SURGEON VALUES ('TS1', 'Meena Iyer');
INSERT INTO PATIENT VALUES ('TQ12', 'Rose'), ('XTQ12', 'Anna Rose'), ('TQ12X', 'Rose Mary'),
    ('XTQ12X', 'Anna Rose Mary'), ('QT7', 'Rita D''Souza');
INSERT INTO THEATBOOK (HO_CODE, PT_NO, DO_CODE, SURGDESC, SCHEDULEDATE, STARTTIME, ENDTIME) VALUES
    ('T1', 'TQ12', 'TS1', 'Laparoscopic cholecystectomy with cholangiogram', '2026-03-05', '2026-03-05 09:30', '2026-03-05 11:15'),
    ('T1', 'TQ12', 'TS1', 'Not yet completed', '2026-03-06', '2026-03-06 09:00', NULL),
    ('T1', 'XTQ12', NULL, 'Appendicectomy', '2026-04-01', '2026-04-01 14:00', '2026-04-01 15:00'),
    ('T1', 'TQ12X', 'TS1', 'Hernia repair', '2026-04-02', '2026-04-02 10:00', '2026-04-02 11:00'),
    ('T1', 'XTQ12X', 'TS1', 'Tonsillectomy', '2026-04-03', '2026-04-03 10:00', '2026-04-03 10:40'),
    ('T2', 'XTQ12X', 'TS1', 'Cataract surgery at T2', '2026-04-04', '2026-04-04 10:00', '2026-04-04 10:30'),
    ('T1', 'QT7', 'TS1', 'Septoplasty', '2026-04-05', '2026-04-05 08:00', '2026-04-05 09:00');
