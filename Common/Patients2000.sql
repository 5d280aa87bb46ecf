-- Sample data for the parts that read Patients2000.mdb (see shared/PLAN.md, "Data").
-- The Jet stand-in (stubs/Jet) builds an SQLite file from this script on first use.
-- Tables and columns are those that the parts' SQL and code read (Patients and Appointment are
-- joined on LName and share HospNo); the rows are plain made-up data. Patients' first columns
-- stand in the order 001's SViewForm writes a patient by position: LName, FName, HospNo, Address.
CREATE TABLE Patients (LName TEXT, FName TEXT, HospNo INT PRIMARY KEY, Address TEXT, City TEXT, State TEXT, Zip TEXT, Phone TEXT, DOB DATETIME);
INSERT INTO Patients VALUES ('Abbott', 'Alice', 1001, '12 Birch Ln', 'Springfield', 'IL', '62701', '217-555-0101', '1961-03-14');
INSERT INTO Patients VALUES ('Brooks', 'Ben', 1002, '34 Cedar Ave', 'Columbus', 'OH', '43004', '614-555-0102', '1975-07-02');
INSERT INTO Patients VALUES ('Carver', 'Cora', 1003, '56 Dogwood Dr', 'Madison', 'WI', '53703', '608-555-0103', '1983-11-23');
INSERT INTO Patients VALUES ('Dalton', 'Dan', 1004, '78 Elm St', 'Albany', 'NY', '12207', '518-555-0104', '1990-01-30');
INSERT INTO Patients VALUES ('Ellison', 'Eve', 1005, '90 Fir Ct', 'Salem', 'OR', '97301', '503-555-0105', '1958-09-09');
INSERT INTO Patients VALUES ('Foster', 'Finn', 1006, '11 Gum Rd', 'Austin', 'TX', '73301', '512-555-0106', '2001-05-17');
INSERT INTO Patients VALUES ('Garrett', 'Gina', 1007, '13 Hazel Way', 'Denver', 'CO', '80202', '303-555-0107', '1969-12-04');
INSERT INTO Patients VALUES ('Hughes', 'Hal', 1008, '15 Ivy Pl', 'Boise', 'ID', '83702', '208-555-0108', '1979-04-21');
CREATE TABLE Doctors (DoctorID INT PRIMARY KEY, LName TEXT, FName TEXT, Specialty TEXT, Phone TEXT);
INSERT INTO Doctors VALUES (1, 'Irving', 'Ian', 'Cardiology', '555-0201');
INSERT INTO Doctors VALUES (2, 'Jensen', 'Joy', 'Pediatrics', '555-0202');
INSERT INTO Doctors VALUES (3, 'Keller', 'Kurt', 'Orthopedics', '555-0203');
CREATE TABLE Appointment (AppointmentID INT PRIMARY KEY, HospNo INT, LName TEXT, AppDate DATETIME, AppTime TEXT, DoctorID INT, Reason TEXT);
INSERT INTO Appointment VALUES (1, 1001, 'Abbott', '2007-02-05', '09:00', 1, 'Check-up');
INSERT INTO Appointment VALUES (2, 1001, 'Abbott', '2007-03-12', '10:30', 1, 'Follow-up');
INSERT INTO Appointment VALUES (3, 1002, 'Brooks', '2007-02-06', '11:00', 3, 'Knee pain');
INSERT INTO Appointment VALUES (4, 1003, 'Carver', '2007-02-07', '14:00', 2, 'Vaccination');
INSERT INTO Appointment VALUES (5, 1004, 'Dalton', '2007-02-08', '15:30', 3, 'X-ray');
INSERT INTO Appointment VALUES (6, 1004, 'Dalton', '2007-03-01', '08:30', 3, 'Cast removal');
INSERT INTO Appointment VALUES (7, 1006, 'Foster', '2007-02-09', '13:00', 2, 'Check-up');
INSERT INTO Appointment VALUES (8, 1008, 'Hughes', '2007-02-12', '16:00', 1, 'Blood pressure');
