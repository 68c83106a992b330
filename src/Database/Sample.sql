-- The evaluation cabinet's sample rows (VFC.dll only; the template Resources\VFC.mdb stays empty).
INSERT INTO Categories (Category, MinIndex, MaxIndex, FolderColor) VALUES
    ('Accounts', 100, 199, 'Blue'), ('Customers', 200, 299, 'Green'),
    ('Staff', 300, 399, 'Red'), ('Suppliers', 400, 499, 'Yellow');
INSERT INTO Filing_Cabinet (File_Index, Name, Category, Keywords, Marked) VALUES
    ('101', 'Bank Statements', 'Accounts', 'bank, statements', 1),
    ('102', 'Tax Returns', 'Accounts', 'tax, returns', 0),
    ('103', 'Invoices Paid', 'Accounts', 'invoices', 0),
    ('201', 'Acme Ltd', 'Customers', 'orders, contract', 1),
    ('202', 'Bright Homes', 'Customers', 'quotes', 0),
    ('203', 'City Council', 'Customers', 'tenders', 0),
    ('301', 'Holidays', 'Staff', 'leave, rota', 0),
    ('302', 'Training', 'Staff', 'courses', 1),
    ('303', 'Health and Safety', 'Staff', 'policy', 0),
    ('401', 'Office Supplies', 'Suppliers', 'stationery', 0),
    ('402', 'Printing', 'Suppliers', 'printer, toner', 1),
    ('403', 'Cleaning', 'Suppliers', 'contract', 0);
