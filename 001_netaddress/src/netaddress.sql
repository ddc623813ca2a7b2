-- Database netaddress of the address book: table person, its columns in the order the form reads them.
CREATE TABLE person (uid int, name nvarchar(20), address nvarchar(100), age int, phone nvarchar(20));
INSERT INTO person VALUES (1, '홍길동', '서울시 종로구', 30, '02-123-4567');
INSERT INTO person VALUES (2, '김철수', '부산시 해운대구', 25, '051-987-6543');
