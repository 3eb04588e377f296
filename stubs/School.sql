-- The plainest schema that Insert Comment needs: make a database with sqlite3 School.mdb < stubs/School.sql
CREATE TABLE LearnerPromotionDefaultComments (SortNo INTEGER, Comment TEXT, AfrComment TEXT);
INSERT INTO LearnerPromotionDefaultComments VALUES (1, 'Learner has met the requirements of the grade', 'Leerder het aan die vereistes van die graad voldoen');
INSERT INTO LearnerPromotionDefaultComments VALUES (2, 'Learner has not met the requirements of the grade', 'Leerder het nie aan die vereistes van die graad voldoen nie');
