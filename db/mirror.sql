-- The code reaches several tables through either connection (reservation or accounts):
-- every table and view of one database is also a view of the same name in the other.
delimiter //
create or replace procedure reservation.mirror_objects(src varchar(64), dst varchar(64))
begin
  declare done int default 0;
  declare t varchar(64);
  declare c cursor for
    select s.table_name from information_schema.tables s
    where s.table_schema = src
      and not exists (select 1 from information_schema.tables d where d.table_schema = dst and d.table_name = s.table_name);
  declare continue handler for not found set done = 1;
  open c;
  l: loop
    fetch c into t;
    if done then leave l; end if;
    set @s = concat('create view `', dst, '`.`', t, '` as select * from `', src, '`.`', t, '`');
    prepare st from @s;
    execute st;
    deallocate prepare st;
  end loop;
  close c;
end//
delimiter ;
call reservation.mirror_objects('reservation', 'accounts');
call reservation.mirror_objects('accounts', 'reservation');
drop procedure reservation.mirror_objects;
