-- Part 4 database: tables and seed rows. /Install.aspx makes the empty file and /SQL.aspx runs
-- this file through the connection, one statement per group of lines ending with ";".
-- Site settings (_Inc_ConfigSetting), one row.
CREATE TABLE Sytavex_Setting (ID INTEGER PRIMARY KEY AUTOINCREMENT, SiteName TEXT, SiteIsClose INTEGER DEFAULT 0, CloseIntro TEXT, CompanyName TEXT, CreatTime DATETIME, SiteICP TEXT, AdminMail TEXT, HtmlPath TEXT, FNExtName TEXT, FNType INTEGER DEFAULT 1, ProFNType INTEGER DEFAULT 1, PerPageInfo INTEGER DEFAULT 20, PerPagePic INTEGER DEFAULT 12, PerPagePro INTEGER DEFAULT 12, PerPageShop INTEGER DEFAULT 12, PerPageDown INTEGER DEFAULT 20, PerPageJob INTEGER DEFAULT 20, NewIsClose INTEGER DEFAULT 0, NewDays INTEGER DEFAULT 3, SysSkinID INTEGER DEFAULT 1, CateJobID INTEGER DEFAULT 0, IndexTitle TEXT, IndexFileName TEXT, IndexKeywords TEXT, IndexDescription TEXT, SplitText TEXT);
INSERT INTO Sytavex_Setting (SiteName, SiteIsClose, CloseIntro, CompanyName, CreatTime, SiteICP, AdminMail, HtmlPath, FNExtName, FNType, ProFNType, PerPageInfo, PerPagePic, PerPagePro, PerPageShop, PerPageDown, PerPageJob, NewIsClose, NewDays, SysSkinID, CateJobID, IndexTitle, IndexFileName, IndexKeywords, IndexDescription, SplitText) VALUES ('Sytavex Web', 0, 'The site is closed for maintenance.', 'Sytavex', datetime('now', 'localtime'), '', 'webmaster@localhost', 'html/', 'html', 1, 1, 20, 12, 12, 12, 20, 20, 0, 3, 1, 0, 'Home', 'index', '', '', '[NextPage]');
-- Skins (_Inc_ConfigSetting, _Inc_ConfigSkin): SysSkinID of the settings row picks one.
CREATE TABLE Sytavex_Skin (ID INTEGER PRIMARY KEY AUTOINCREMENT, SkinName TEXT, cssjs TEXT, header TEXT, bottom TEXT, indextemplate TEXT, searchtemplate TEXT, sitemaptemplate TEXT);
INSERT INTO Sytavex_Skin (SkinName, cssjs, header, bottom, indextemplate, searchtemplate, sitemaptemplate) VALUES ('Default', '<style type="text/css">body{font-family:Arial,sans-serif}</style>', '<div id="header"><a href="/">Home</a></div>', '<div id="bottom">Sytavex</div>', '<div id="main"></div>', '<div id="search"></div>', '<div id="sitemap"></div>');
-- Member settings (_Inc_ConfigMember).
CREATE TABLE Sytavex_MemberConfig (ID INTEGER PRIMARY KEY AUTOINCREMENT, TermTitle TEXT, WelcomeInfo TEXT, TermContent TEXT, IsReg INTEGER DEFAULT 1, RegMail INTEGER DEFAULT 0, IsLock INTEGER DEFAULT 0, IsLogin INTEGER DEFAULT 1);
INSERT INTO Sytavex_MemberConfig (TermTitle, WelcomeInfo, TermContent, IsReg, RegMail, IsLock, IsLogin) VALUES ('Member terms', 'Welcome to our site.', 'Please respect the rules of this site.', 1, 0, 0, 1);
-- Filter lists (_Inc_ConfigFilter), entries separated by "|".
CREATE TABLE Sytavex_Filter (ID INTEGER PRIMARY KEY AUTOINCREMENT, Nostr TEXT, Badstr TEXT, LimitUser TEXT, LimitIP TEXT);
INSERT INTO Sytavex_Filter (Nostr, Badstr, LimitUser, LimitIP) VALUES ('admin|administrator|webmaster', 'fuck|shit', '', '');
-- Mail settings (_Inc_ConfigMail): MailObject 1..4 picks the mail component.
CREATE TABLE Sytavex_MailConfig (ID INTEGER PRIMARY KEY AUTOINCREMENT, MailObject INTEGER DEFAULT 1, MailServer TEXT, MailName TEXT, MailPassword TEXT, MailAddress TEXT);
INSERT INTO Sytavex_MailConfig (MailObject, MailServer, MailName, MailPassword, MailAddress) VALUES (1, 'localhost', '', '', 'webmaster@localhost');
-- Language strings (_Inc_Language): LangName is the name of the page field.
CREATE TABLE Sytavex_Language (ID INTEGER PRIMARY KEY AUTOINCREMENT, LangName TEXT, LangValue TEXT);
INSERT INTO Sytavex_Language (LangName, LangValue) VALUES
('SytavexLanguage','English'),
('LangSkinResult','Template error'),
('LangSkinMessage','The template could not be loaded.'),
('LangRunSubErr','An error occurred while running the page.'),
('LangBarMessage','Message'),
('LangSource','Source'),
('LangAuthor','Author'),
('LangPreNextNo','None'),
('LangInfoPre','Previous article'),
('LangInfoNext','Next article'),
('LangProPre','Previous product'),
('LangProNext','Next product'),
('LangNothing','Nothing found.'),
('LangUserName','User name'),
('LangPassword','Password'),
('LangMemberReg','Register'),
('LangSearchHigh','High'),
('LangSearchLow','Low'),
('LangSearchNumber','Results found'),
('LangSelectDefault','Please select'),
('LangSelectClass','Select a category'),
('LangSearchInfo','Search articles'),
('LangSearchPro','Search products'),
('LangSInfoDefault','Article keyword'),
('LangSProDefault','Product keyword'),
('LangSearchErr','Please enter a keyword.'),
('LangSearchAdv','Advanced search'),
('LangSAdvIntro','Search by several conditions.'),
('LangSystemErr','System error'),
('LangSystemMsg','System message'),
('LangTrueName','Real name'),
('LangGender','Gender'),
('LangBirthday','Birthday'),
('LangIDNum','ID number'),
('LangMarry','Marital status'),
('LangMarryNo','Single'),
('LangMarryYes','Married'),
('LangHeight','Height'),
('LangHeightUnit','cm'),
('LangLocation','Location'),
('LangWorkYear','Years of work'),
('LangEnLevel','English level'),
('LangNormal','Normal'),
('LangGood','Good'),
('LangVeryGood','Very good'),
('LangEnClass','English grade'),
('LangEnClassRem','For example CET-4'),
('LangLanguage','Other languages'),
('LangPCLevel','Computer skills'),
('LangEduLevel','Education'),
('LangEdu1','Middle school'),
('LangEdu2','High school'),
('LangEdu3','College'),
('LangEdu4','Bachelor'),
('LangEdu5','Master'),
('LangEdu6','Doctor'),
('LangEduIntro','Education history'),
('LangWorkIntro','Work history'),
('LangSpecial','Special skills'),
('LangJobFunction','Desired job'),
('LangSalary','Expected salary'),
('LangSalaryRem','per month'),
('LangAvaliDay','Available from'),
('LangAvaliDay1','Any time'),
('LangAvaliDay2','Within a week'),
('LangAvaliDay3','Within two weeks'),
('LangAvaliDay4','Within a month'),
('LangAvaliDay5','Within three months'),
('LangAvaliDay6','To be agreed'),
('LangSelfIntro','About yourself'),
('LangMale','Male'),
('LangFemale','Female'),
('LangAge','Age'),
('LangMobile','Mobile'),
('LangTel','Telephone'),
('LangEmail','E-mail'),
('LangQQ','QQ'),
('LangMSN','MSN'),
('LangIndustry','Industry'),
('LangPosition','Position'),
('LangCompany','Company'),
('LangAddress','Address'),
('LangPostCode','Post code'),
('LangHttp','Web site'),
('LangTitle','Title'),
('LangContent','Content'),
('LangIsMasterShow','Show after approval'),
('LangYes','Yes'),
('LangNo','No'),
('LangReset','Reset'),
('LangSubmit','Submit'),
('LangVoteSubmit','Vote'),
('LangVoteView','View results'),
('LangVoteViewBtn','Results'),
('LangCodeID','Code'),
('LangPrice','Price'),
('LangMPrice','Member price'),
('LangDetail','Details'),
('LangOrder','Order'),
('LangSPrice','Special price'),
('LangRMB','RMB'),
('LangPageFirst','First'),
('LangPagePrev','Previous'),
('LangPageNext','Next'),
('LangPageLast','Last'),
('LangPageTotal','Total'),
('LangPageUnit','items'),
('LangPageCount','pages'),
('LangJobSalary','Salary'),
('LangJobDetail','Job details'),
('LangJobName','Job title'),
('LangJobNum','Positions'),
('LangJobZone','Work place'),
('LangJobEnd','Closing date'),
('LangJobStart','Posted on'),
('LangJobManage','Requirements'),
('LangApplyName','Applicant'),
('LangApply','Apply'),
('LangdownNum','Downloads'),
('LangdownFile','Download'),
('LangProCode','Product code'),
('LangClickSelect','Click to select'),
('LangNavHome','Home'),
('LangMailSubmit','Subscribe'),
('LangMailCancel','Unsubscribe'),
('LangMailValue','Your e-mail'),
('LangVCodeName','Verification code'),
('LangVCode','Code'),
('LangVCodeTitle','Click for a new code'),
('LangFeedProName','Product'),
('LangFeedProNum','Quantity'),
('LangFeedBoxMsg','Please fill in the required fields.');
-- Sections (Admin/CatalogUpdate.aspx).
CREATE TABLE sytavex_catalog (ID INTEGER PRIMARY KEY, MainID INTEGER DEFAULT 0, ShowOrders INTEGER DEFAULT 0, orders INTEGER DEFAULT 0, titstyle TEXT, title TEXT, enname TEXT, likenum TEXT, linkurl TEXT, filename TEXT, filetype TEXT, Hide INTEGER DEFAULT 0, isbuilder INTEGER DEFAULT 0, showlist INTEGER DEFAULT 0, catalogtemp TEXT, listtemp TEXT, class TEXT, newinfo INTEGER DEFAULT 0, pagesize INTEGER DEFAULT 20, order_class TEXT, ColumnPower TEXT, isbottom INTEGER DEFAULT 0, accessorylist TEXT, click INTEGER DEFAULT 0);
-- Catalogs: the columns the catalog pages name go into sytavex_catalog above.
-- Generator and front pages.
-- Articles, products and images, job openings and applications, downloads.
-- Links, ads, polls, feedback, comments, mailing list, guestbook and counter.
-- Members, member levels, messages to members and orders.
-- Member centre (shopping cart).
-- Skin sets, display and extension classes, keywords, service numbers.
-- Display classes (Admin/ShowClass.aspx): the mark an article or product carries (showclass), by which the generator picks its top lists.
CREATE TABLE Sytavex_ShowClass (ID INTEGER PRIMARY KEY AUTOINCREMENT, ClassName TEXT, Orders INTEGER DEFAULT 0);
INSERT INTO Sytavex_ShowClass (ClassName, Orders) VALUES ('Recommended', 1), ('Headline', 2);
-- Extension classes (Admin/ExtClass.aspx): extra classes under a parent (ParentID 0 is top level), shown by the generator's show_extclass.
CREATE TABLE Sytavex_ExtClass (ID INTEGER PRIMARY KEY AUTOINCREMENT, ClassName TEXT, ParentID INTEGER DEFAULT 0, Orders INTEGER DEFAULT 0);
-- Keyword links (Admin/keyword.aspx): the generator's Keyword turns each Keyword in content into a link to LinkUrl.
CREATE TABLE Sytavex_Keyword (ID INTEGER PRIMARY KEY AUTOINCREMENT, Keyword TEXT, LinkUrl TEXT, Orders INTEGER DEFAULT 0);
-- Skins (Admin/SkinClassAdd.aspx, SkinClassEdit.aspx): the skin's code, author and two preview pictures.
ALTER TABLE Sytavex_Skin ADD COLUMN SkinCode TEXT;
ALTER TABLE Sytavex_Skin ADD COLUMN SkinAuthor TEXT;
ALTER TABLE Sytavex_Skin ADD COLUMN FileUrl1 TEXT;
ALTER TABLE Sytavex_Skin ADD COLUMN FileUrl2 TEXT;
-- Service QQ numbers (Admin/ServiceQQ.aspx).
CREATE TABLE Sytavex_ServiceQQ (ID INTEGER PRIMARY KEY AUTOINCREMENT, QQName TEXT, QQNum TEXT, Orders INTEGER DEFAULT 0);
-- Administrators: PassWord is the lower-case 32-hex MD5 of the password; /Install.aspx adds the first.
CREATE TABLE Sytavex_Admin (ID INTEGER PRIMARY KEY AUTOINCREMENT, AdminName TEXT, PassWord TEXT, LoginTimes INTEGER DEFAULT 0, LastLoginTime DATETIME, LastLoginIP TEXT, AddTime DATETIME);
