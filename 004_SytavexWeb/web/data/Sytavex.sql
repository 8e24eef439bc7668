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
-- Link classes (Admin/LinkClass.aspx).
CREATE TABLE Sytavex_LinkClass (ID INTEGER PRIMARY KEY AUTOINCREMENT, ClassName TEXT, OrderID INTEGER DEFAULT 0);
-- Links (Admin/LinkList.aspx): ClassID is the link class; LinkType 0 text, 1 logo.
CREATE TABLE Sytavex_Link (ID INTEGER PRIMARY KEY AUTOINCREMENT, ClassID INTEGER DEFAULT 0, Title TEXT, LinkUrl TEXT, LogoUrl TEXT, Intro TEXT, LinkType INTEGER DEFAULT 0, OrderID INTEGER DEFAULT 0, IsShow INTEGER DEFAULT 1, AddTime DATETIME);
-- Ads (Admin/ADItem.aspx): ADType 0 image, 1 Flash, 2 text, 3 code.
CREATE TABLE Sytavex_AD (ID INTEGER PRIMARY KEY AUTOINCREMENT, Title TEXT, ADType INTEGER DEFAULT 0, ADUrl TEXT, LinkUrl TEXT, ADText TEXT, Width INTEGER DEFAULT 0, Height INTEGER DEFAULT 0, IsShow INTEGER DEFAULT 1, AddTime DATETIME);
-- Polls (Admin/Vote.aspx): VoteType 0 one choice, 1 several; a visitor votes again after TimeInterval units of IntervalType (h hours, d days).
CREATE TABLE Sytavex_Vote (ID INTEGER PRIMARY KEY AUTOINCREMENT, Title TEXT, VoteType INTEGER DEFAULT 0, TimeInterval INTEGER DEFAULT 24, IntervalType TEXT DEFAULT 'h', IsShow INTEGER DEFAULT 1, AddTime DATETIME);
-- Poll options: VoteNum counts the votes.
CREATE TABLE Sytavex_VoteItem (ID INTEGER PRIMARY KEY AUTOINCREMENT, VoteID INTEGER, ItemName TEXT, VoteNum INTEGER DEFAULT 0, OrderID INTEGER DEFAULT 0);
-- Feedback forms (Admin/FeedClassList.aspx).
CREATE TABLE Sytavex_FeedClass (ID INTEGER PRIMARY KEY AUTOINCREMENT, ClassName TEXT, Intro TEXT, OrderID INTEGER DEFAULT 0, AddTime DATETIME);
-- Fields of a feedback form: ItemType 0 text, 1 text area, 2 list, 3 one choice, 4 several; ItemValue holds the choices separated by "|"; IsMust 1 = required.
CREATE TABLE Sytavex_FeedItem (ID INTEGER PRIMARY KEY AUTOINCREMENT, ClassID INTEGER, ItemName TEXT, ItemType INTEGER DEFAULT 0, ItemValue TEXT, IsMust INTEGER DEFAULT 0, OrderID INTEGER DEFAULT 0);
-- Received feedback: UserID/UserName the member who sent it (0 and empty for a guest); ReContent the answer.
CREATE TABLE Sytavex_FeedBack (ID INTEGER PRIMARY KEY AUTOINCREMENT, ClassID INTEGER, Title TEXT, Content TEXT, ProName TEXT, ProNum INTEGER DEFAULT 0, UserID INTEGER DEFAULT 0, UserName TEXT, IP TEXT, AddTime DATETIME, IsRead INTEGER DEFAULT 0, ReContent TEXT, ReTime DATETIME);
-- Comments on an item: SID 1 article (Sytavex_Info), 2 product (Sytavex_Product); PostID the item's ID.
CREATE TABLE Sytavex_Comment (ID INTEGER PRIMARY KEY AUTOINCREMENT, SID INTEGER DEFAULT 1, PostID INTEGER, UserName TEXT, Content TEXT, IP TEXT, AddTime DATETIME, IsShow INTEGER DEFAULT 1);
-- Mailing-list classes (Admin/MailListClass.aspx).
CREATE TABLE Sytavex_MailListClass (ID INTEGER PRIMARY KEY AUTOINCREMENT, ClassName TEXT, OrderID INTEGER DEFAULT 0);
-- Mailing-list addresses, one row per address and class.
CREATE TABLE Sytavex_MailList (ID INTEGER PRIMARY KEY AUTOINCREMENT, ClassID INTEGER DEFAULT 0, Email TEXT, IP TEXT, AddTime DATETIME);
-- Guestbook: IsShow 0 = only the administrator sees it; ReturnC the answer.
CREATE TABLE Sytavex_GuestBook (ID INTEGER PRIMARY KEY AUTOINCREMENT, CID INTEGER DEFAULT 0, Title TEXT, Content TEXT, UserID INTEGER DEFAULT 0, UserName TEXT, IP TEXT, AddTime DATETIME, ReturnC TEXT, ReTime DATETIME, IsShow INTEGER DEFAULT 1);
-- Hit counter (Counter.aspx): the site's visits in the row with SID 0 and PostID 0 (an item's hits are its table's Hits).
CREATE TABLE Sytavex_Counter (ID INTEGER PRIMARY KEY AUTOINCREMENT, SID INTEGER DEFAULT 1, PostID INTEGER, Clicks INTEGER DEFAULT 0, LastTime DATETIME);
-- Members, member levels, messages to members and orders.
-- Member centre (shopping cart).
-- Skin sets, display and extension classes, keywords, service numbers.
-- Administrators: PassWord is the lower-case 32-hex MD5 of the password; /Install.aspx adds the first.
CREATE TABLE Sytavex_Admin (ID INTEGER PRIMARY KEY AUTOINCREMENT, AdminName TEXT, PassWord TEXT, LoginTimes INTEGER DEFAULT 0, LastLoginTime DATETIME, LastLoginIP TEXT, AddTime DATETIME);
