-- The log-in that the programs' conres/conacc carry (user=sa;pwd=sa), passed on by the SQL Server stand-in.
create user if not exists 'sa'@'localhost' identified by 'sa';
create user if not exists 'sa'@'127.0.0.1' identified by 'sa';
grant all on reservation.* to 'sa'@'localhost', 'sa'@'127.0.0.1';
grant all on accounts.* to 'sa'@'localhost', 'sa'@'127.0.0.1';
-- 027's settlement tool logs in to accounts with its own user (uid=accounts;pwd=accounts).
create user if not exists 'accounts'@'localhost' identified by 'accounts';
create user if not exists 'accounts'@'127.0.0.1' identified by 'accounts';
grant all on accounts.* to 'accounts'@'localhost', 'accounts'@'127.0.0.1';
