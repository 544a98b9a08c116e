-- Example data for the README: one company with its jobs, three staff codes (Carl Brown inactive)
-- and an announcement that runs every day until the end of 2099.
INSERT INTO xCompanies (CompanyName) VALUES ('Example Engineering Ltd');

INSERT INTO tJobs (JobCode, JobDescription, CompanyID) VALUES ('J100', 'Gearbox overhaul', 1);
INSERT INTO tJobs (JobCode, JobDescription, CompanyID) VALUES ('J200', 'Pump assembly', 1);
INSERT INTO tJobs (JobCode, JobDescription, CompanyID) VALUES ('SITE7', 'Site survey', 1);

INSERT INTO xContacts (ContactFirstName, ContactLastName, ContactCode, ContactIsActive) VALUES ('Anna', 'Smith', '1234', 1);
INSERT INTO xContacts (ContactFirstName, ContactLastName, ContactCode, ContactIsActive) VALUES ('Ben', 'Jones', '5678', 1);
INSERT INTO xContacts (ContactFirstName, ContactLastName, ContactCode, ContactIsActive) VALUES ('Carl', 'Brown', '4321', 0);

INSERT INTO tAnnouncements (AnnouncementMessage, AnnouncementStartDate, AnnouncementEndDate, AnnouncementIsActive, AnnouncementIsComplete)
VALUES ('Welcome to the time clock: key your code to start', CONVERT(DATETIME, '2020-01-01 00:00:00', 102), CONVERT(DATETIME, '2099-12-31 23:59:59', 102), 1, 0);
