-- Database netboard of the bulletin board: table board, one row a post. A password is kept as the
-- site's Password.Hash of it (the first post's password is 1234).
CREATE TABLE board (uid int, uid2 int, lvl nvarchar(50), name nvarchar(20), password nvarchar(100), email nvarchar(50),
  subject nvarchar(100), homepage nvarchar(100), contents ntext, signdate nvarchar(20), readcount int DEFAULT 0);
INSERT INTO board (uid, uid2, lvl, name, password, email, subject, homepage, contents, signdate)
  VALUES (1, 1, 'A', '홍길동', '2ITP3byAmwKOIkPSdJRotw==:ClszUsU/3C7VSo25Sy/zCmFFk9gWGLnBm8BoBz2NSyg=', 'hong@example.com', '첫 글입니다', 'http://www.example.com', '안녕하세요.<br>반갑습니다.', '20021015 10:30:00');
