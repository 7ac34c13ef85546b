-- The SalaryCS database: the tables that GroupBO, OrganizationBO and GroupOrganizationBO read.
CREATE TABLE [Group] (
   [GroupId] TINYINT NOT NULL PRIMARY KEY,
   [GroupName] VARCHAR(50) NOT NULL,
   [GroupStatus] BIT NOT NULL
);

CREATE TABLE [Organization] (
   [OrganizationId] TINYINT NOT NULL PRIMARY KEY,
   [OrganizationName] VARCHAR(100) NOT NULL,
   [OrganizationShortName] VARCHAR(50) NOT NULL,
   [OrganizationAddressLine1] VARCHAR(50) NOT NULL,
   [OrganizationAddressLine2] VARCHAR(50) NOT NULL,
   [OrganizationAddressCity] VARCHAR(50) NOT NULL,
   [OrganizationAddressState] VARCHAR(50) NOT NULL,
   [OrganizationAddressCountry] VARCHAR(50) NOT NULL,
   [OrganizationAddressZip] CHAR(5) NOT NULL,
   [OrganizationWebsite] VARCHAR(50) NOT NULL,
   [OrganizationEmail] VARCHAR(50) NOT NULL,
   [OrganizationContactName] VARCHAR(50) NOT NULL,
   [OrganizationTelephone] VARCHAR(50) NOT NULL,
   [OrganizationCellPhone] VARCHAR(50) NOT NULL,
   [OrganizationFax] VARCHAR(50) NOT NULL,
   [OrganizationStatus] BIT NOT NULL
);

CREATE TABLE [GroupOrganization] (
   [GroupId] TINYINT NOT NULL,
   [OrganizationId] TINYINT NOT NULL,
   PRIMARY KEY ([GroupId], [OrganizationId])
);
