-- Part 4 database: tables and seed rows. /Install.aspx makes the empty file and /SQL.aspx runs
-- this file through the connection, one statement per group of lines ending with ";".
-- Site settings (_Inc_ConfigSetting), one row.
CREATE TABLE Sytavex_Setting (ID INTEGER PRIMARY KEY AUTOINCREMENT, SiteName TEXT, SiteIsClose INTEGER DEFAULT 0, CloseIntro TEXT, CompanyName TEXT, CreatTime DATETIME, SiteICP TEXT, AdminMail TEXT, HtmlPath TEXT, FNExtName TEXT, FNType INTEGER DEFAULT 1, ProFNType INTEGER DEFAULT 1, PerPageInfo INTEGER DEFAULT 20, PerPagePic INTEGER DEFAULT 12, PerPagePro INTEGER DEFAULT 12, PerPageShop INTEGER DEFAULT 12, PerPageDown INTEGER DEFAULT 20, PerPageJob INTEGER DEFAULT 20, NewIsClose INTEGER DEFAULT 0, NewDays INTEGER DEFAULT 3, SysSkinID INTEGER DEFAULT 1, CateJobID INTEGER DEFAULT 0, IndexTitle TEXT, IndexFileName TEXT, IndexKeywords TEXT, IndexDescription TEXT, SplitText TEXT);
INSERT INTO Sytavex_Setting (SiteName, SiteIsClose, CloseIntro, CompanyName, CreatTime, SiteICP, AdminMail, HtmlPath, FNExtName, FNType, ProFNType, PerPageInfo, PerPagePic, PerPagePro, PerPageShop, PerPageDown, PerPageJob, NewIsClose, NewDays, SysSkinID, CateJobID, IndexTitle, IndexFileName, IndexKeywords, IndexDescription, SplitText) VALUES ('Sytavex Web', 0, 'The site is closed for maintenance.', 'Sytavex', datetime('now', 'localtime'), '', 'webmaster@localhost', 'html/', 'html', 1, 1, 20, 12, 12, 12, 20, 20, 0, 3, 1, 0, 'Home', 'index', '', '', '[NextPage]');
-- Skins (_Inc_ConfigSetting, _Inc_ConfigSkin): SysSkinID of the settings row picks one.
CREATE TABLE Sytavex_Skin (ID INTEGER PRIMARY KEY AUTOINCREMENT, SkinName TEXT, cssjs TEXT, header TEXT, bottom TEXT, indextemplate TEXT, searchtemplate TEXT, sitemaptemplate TEXT);
INSERT INTO Sytavex_Skin (SkinName, cssjs, header, bottom, indextemplate, searchtemplate, sitemaptemplate) VALUES ('Default', '<style type="text/css">body{font-family:Arial,sans-serif;margin:0 auto;width:960px}#nav a{margin-right:12px}.pages a{margin:0 4px}</style>', '<div id="header"><h1>Sytavex Web</h1><a href="/">Home</a> <a href="/html/search.html">Search</a> <a href="/html/sitemap.html">Site map</a> <a href="/Rss.aspx">RSS</a></div>', '<div id="bottom">Copyright Sytavex</div>', '<div id="nav">{$show_nav(0)}</div><div id="main"><h2>News</h2>{$show_topinfo(0,0,0,10,40,1,0,0)}<h2>Products</h2>{$show_toppro(0,0,0,8,0,0)}<h2>Search</h2>{$show_search(0,0)}</div>', '<div id="nav">{$show_nav(0)}</div><div id="search">{$show_search(1,0)}</div>', '<div id="nav">{$show_nav(0)}</div><div id="sitemap">{$show_sitemap}</div>');
-- Member settings (_Inc_ConfigMember): IsReg 1 registration open; IsLogin 1 a new member may sign in at once, 0 it waits for the admin's approval (Sytavex_Member.IsCheck 0); RegMail 1 mails WelcomeInfo on registration; IsLock 1 locks member sign-in for everybody.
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
-- Generator and front pages.
-- Skin templates (the generator's LoadTemplate): SkinID names the Sytavex_Skin row; ParentID is the page kind: 1 article list, 2 article page, 3 single page, 4 picture list, 5 product list, 6 product page, 7 shop list, 8 shop page, 9 download list, 10 download page, 11 job list, 12 job page; a catalog's listtemp/catalogtemp may name a row, else the skin's first row of the kind serves; Skinstr is the template text (README: template tags); FName the template's file name.
CREATE TABLE Sytavex_SkinClass (ID INTEGER PRIMARY KEY AUTOINCREMENT, SkinID INTEGER DEFAULT 1, ParentID INTEGER DEFAULT 1, SkinName TEXT, Skinstr TEXT, FName TEXT, Orders INTEGER DEFAULT 0);
INSERT INTO Sytavex_SkinClass (SkinID, ParentID, SkinName, Skinstr, FName, Orders) VALUES
(1, 1, 'Article list', '<div id="nav">{$show_nav(0)}</div><div id="sub">{$show_subnav(0,0,1)}</div><h2>{$catalog_name}</h2><div id="list">{$show_listinfo(0,60,1,0)}</div>', 'list_info.html', 1),
(1, 2, 'Article page', '<div id="nav">{$show_nav(0)}</div><div id="sub">{$show_subnav(0,0,1)}</div><h2>{$field:Title}</h2><div class="info">{$field:AddTime}</div><div id="content">{$field:Content}</div><div id="prenext">{$prenext}</div>', 'show_info.html', 2),
(1, 3, 'Single page', '<div id="nav">{$show_nav(0)}</div><div id="sub">{$show_subnav(0,0,1)}</div><h2>{$catalog_name}</h2><div id="content">{$show_text(0)}</div>', 'single.html', 3),
(1, 4, 'Picture list', '<div id="nav">{$show_nav(0)}</div><div id="sub">{$show_subnav(0,0,1)}</div><h2>{$catalog_name}</h2><div id="list">{$show_listpic(0)}</div>', 'list_pic.html', 4),
(1, 5, 'Product list', '<div id="nav">{$show_nav(0)}</div><div id="sub">{$show_subnav(0,0,1)}</div><h2>{$catalog_name}</h2><div id="list">{$show_listpro(0,0)}</div>', 'list_pro.html', 5),
(1, 6, 'Product page', '<div id="nav">{$show_nav(0)}</div><div id="sub">{$show_subnav(0,0,1)}</div><h2>{$field:Title}</h2><div id="images">{$show_proimage(0,0)}</div><div id="content">{$field:Content}</div><div id="prenext">{$prenext}</div>', 'show_pro.html', 6),
(1, 7, 'Shop list', '<div id="nav">{$show_nav(0)}</div><div id="sub">{$show_subnav(0,0,1)}</div><h2>{$catalog_name}</h2><div id="list">{$show_listshop(0,0)}</div>', 'list_shop.html', 7),
(1, 8, 'Shop page', '<div id="nav">{$show_nav(0)}</div><div id="sub">{$show_subnav(0,0,1)}</div><h2>{$field:Title}</h2><div id="images">{$show_proimage(0,0)}</div><div id="content">{$field:Content}</div><div id="prenext">{$prenext}</div>', 'show_shop.html', 8),
(1, 9, 'Download list', '<div id="nav">{$show_nav(0)}</div><div id="sub">{$show_subnav(0,0,1)}</div><h2>{$catalog_name}</h2><div id="list">{$show_listdown(0)}</div>', 'list_down.html', 9),
(1, 10, 'Download page', '<div id="nav">{$show_nav(0)}</div><div id="sub">{$show_subnav(0,0,1)}</div><h2>{$field:Title}</h2><div id="content">{$field:Content}</div><p><a href="/DownLoad.aspx?ID={$field:ID}">Download</a> (<script type="text/javascript" src="/DownLoadNum.aspx?ID={$field:ID}"></script>)</p>', 'show_down.html', 10),
(1, 11, 'Job list', '<div id="nav">{$show_nav(0)}</div><div id="sub">{$show_subnav(0,0,1)}</div><h2>{$catalog_name}</h2><div id="list">{$show_listjob}</div>', 'list_job.html', 11),
(1, 12, 'Job page', '<div id="nav">{$show_nav(0)}</div><div id="sub">{$show_subnav(0,0,1)}</div><h2>{$field:Title}</h2><div id="content">{$field:Content}</div><div id="apply">{$show_applyjob}</div>', 'show_job.html', 12);
-- Articles, products and images, job openings and applications, downloads.
-- Articles (Admin/InfoList.aspx, InfoAdd.aspx, InfoUpdate.aspx): ParentID is the catalog; Pic an image URL (picture lists); ShowClass names the Sytavex_ShowClass mark (0 none); IsTop 1 lists it first; Hits counts views.
CREATE TABLE Sytavex_Info (ID INTEGER PRIMARY KEY AUTOINCREMENT, ParentID INTEGER DEFAULT 0, Title TEXT, TitStyle TEXT, Author TEXT, Source TEXT, Keywords TEXT, Description TEXT, Pic TEXT, Content TEXT, ShowClass INTEGER DEFAULT 0, IsTop INTEGER DEFAULT 0, Hits INTEGER DEFAULT 0, AddTime DATETIME);
-- Products (Admin/ProShowList.aspx, ProShowAdd.aspx, ProShowEdit.aspx, ProShowUpdate.aspx): ParentID is the catalog; CodeID the product code; Price the price, MPrice the member price; FileUrl1 the small image, FileUrl2 the large one, FileUrl3 an attachment; ProPara the parameters, Intro the summary; ShowClass as for articles.
CREATE TABLE Sytavex_Product (ID INTEGER PRIMARY KEY AUTOINCREMENT, ParentID INTEGER DEFAULT 0, Title TEXT, TitStyle TEXT, CodeID TEXT, Price REAL DEFAULT 0, MPrice REAL DEFAULT 0, FileUrl1 TEXT, FileUrl2 TEXT, FileUrl3 TEXT, Keywords TEXT, Description TEXT, ProPara TEXT, Intro TEXT, Content TEXT, ShowClass INTEGER DEFAULT 0, IsTop INTEGER DEFAULT 0, Hits INTEGER DEFAULT 0, AddTime DATETIME);
-- Product images (Admin/ProImage.aspx): ProID names a Sytavex_Product row; FileUrl the image URL.
CREATE TABLE Sytavex_ProImage (ID INTEGER PRIMARY KEY AUTOINCREMENT, ProID INTEGER DEFAULT 0, Title TEXT, FileUrl TEXT, AddTime DATETIME);
-- Job openings (Admin/JobList.aspx, JobAdd.aspx, JobEdit.aspx, JobUpdate.aspx); their list and pages go into the catalog CateJobID of the settings; Title is the job title, Content the description.
CREATE TABLE Sytavex_Job (ID INTEGER PRIMARY KEY AUTOINCREMENT, Title TEXT, JobNum TEXT, JobZone TEXT, JobSalary TEXT, JobStart DATETIME, JobEnd DATETIME, Content TEXT, Hits INTEGER DEFAULT 0, AddTime DATETIME);
-- Job applications (the show_applyjob form, /SubmitApplyJob.aspx; Admin/JobApplyList.aspx, JobApplyShow.aspx): JobID names a Sytavex_Job row, JobName is its Title when sent; Gender 1 male, 0 female; Marry 0 single, 1 married; StateID 0 new, 1 read.
CREATE TABLE Sytavex_JobApply (ID INTEGER PRIMARY KEY AUTOINCREMENT, JobID INTEGER DEFAULT 0, JobName TEXT, TrueName TEXT, Gender INTEGER DEFAULT 1, Birthday TEXT, IDNum TEXT, Marry INTEGER DEFAULT 0, Height TEXT, Location TEXT, WorkYear TEXT, EnLevel TEXT, EnClass TEXT, Language TEXT, PCLevel TEXT, EduLevel TEXT, EduIntro TEXT, WorkIntro TEXT, Special TEXT, JobFunction TEXT, Salary TEXT, AvaliDay TEXT, SelfIntro TEXT, Mobile TEXT, Tel TEXT, Email TEXT, QQ TEXT, MSN TEXT, Address TEXT, PostCode TEXT, StateID INTEGER DEFAULT 0, AddTime DATETIME, AddIP TEXT);
-- Downloads (/DownLoad.aspx, /DownLoadNum.aspx; the generator lists them in their catalog): FilePath the file URL; LevelID the Sytavex_MemberLevel a visitor needs (0 everybody); Clicks counts downloads.
CREATE TABLE Sytavex_Down (ID INTEGER PRIMARY KEY AUTOINCREMENT, ParentID INTEGER DEFAULT 0, Title TEXT, TitStyle TEXT, FilePath TEXT, FileSize TEXT, LevelID INTEGER DEFAULT 0, Keywords TEXT, Description TEXT, Content TEXT, IsTop INTEGER DEFAULT 0, Clicks INTEGER DEFAULT 0, Hits INTEGER DEFAULT 0, AddTime DATETIME);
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
-- Member levels: a member's LevelID names one; Orders sorts them.
CREATE TABLE Sytavex_MemberLevel (ID INTEGER PRIMARY KEY AUTOINCREMENT, LevelName TEXT, Orders INTEGER DEFAULT 0);
INSERT INTO Sytavex_MemberLevel (LevelName, Orders) VALUES ('Member', 1);
-- Members: PassWord is the lower-case 32-hex MD5 of the password; Gender 1 male, 0 female; sign-in needs IsCheck 1 (approved) and IsLock 0 (not locked).
CREATE TABLE Sytavex_Member (ID INTEGER PRIMARY KEY AUTOINCREMENT, UserName TEXT, PassWord TEXT, LevelID INTEGER DEFAULT 1, TrueName TEXT, Gender INTEGER DEFAULT 1, Email TEXT, Tel TEXT, Mobile TEXT, QQ TEXT, MSN TEXT, Company TEXT, Address TEXT, PostCode TEXT, Http TEXT, IsCheck INTEGER DEFAULT 1, IsLock INTEGER DEFAULT 0, LoginTimes INTEGER DEFAULT 0, LastLoginTime DATETIME, LastLoginIP TEXT, AddTime DATETIME);
-- Messages from the admin to members: MemberID names the member; IsRead 1 once the member has opened it.
CREATE TABLE Sytavex_Message (ID INTEGER PRIMARY KEY AUTOINCREMENT, MemberID INTEGER, Title TEXT, Content TEXT, IsRead INTEGER DEFAULT 0, AddTime DATETIME);
-- Orders: MemberID names the member; State 0 new, 1 confirmed, 2 shipped, 3 finished, 4 cancelled; TotalPrice is the sum of the lines' Price * Amount.
CREATE TABLE Sytavex_Order (ID INTEGER PRIMARY KEY AUTOINCREMENT, OrderNo TEXT, MemberID INTEGER, TrueName TEXT, Email TEXT, Tel TEXT, Address TEXT, PostCode TEXT, Remark TEXT, TotalPrice REAL DEFAULT 0, State INTEGER DEFAULT 0, AddTime DATETIME);
-- Order lines: ProductID names a Sytavex_Product row; ProductName and Price are copied from it when the order is placed.
CREATE TABLE Sytavex_OrderItem (ID INTEGER PRIMARY KEY AUTOINCREMENT, OrderID INTEGER, ProductID INTEGER, ProductName TEXT, Price REAL DEFAULT 0, Amount INTEGER DEFAULT 1);
-- Member centre (shopping cart).
-- The cart itself is a cookie (product ID = quantity); orders placed from it also keep the mobile and fax numbers of its order form.
ALTER TABLE Sytavex_Order ADD COLUMN Mobile TEXT;
ALTER TABLE Sytavex_Order ADD COLUMN Fax TEXT;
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
