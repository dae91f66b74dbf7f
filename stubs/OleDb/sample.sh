#!/bin/sh
# Sample data for the README's start commands: Worship (TELSALIA.INI, plan, system and LP SYNCH.MDB files) and
# Saksbehandler (labsak.mdb, and its users' BRUKERE.MDB) databases in <dir>, made from schema.sql with the sqlite3 command.
# Usage: sample.sh <dir>
set -e
dir=$(mkdir -p "$1" && cd "$1" && pwd)
schema="$(dirname "$0")/schema.sql"
for f in "LP SYNCH.MDB" plan.mdb system.mdb labsak.mdb BRUKERE.MDB; do rm -f "$dir/$f"; sqlite3 "$dir/$f" < "$schema"; done
sqlite3 "$dir/plan.mdb" <<SQL
INSERT INTO tbChurches VALUES (1, 'Domkirken'), (2, 'Kapellet');
INSERT INTO tbStaffFunctions VALUES ('Prest'), ('Organist');
ALTER TABLE tbStaffLink ADD Prest NVARCHAR(255);
ALTER TABLE tbStaffLink ADD Organist NVARCHAR(255);
INSERT INTO tbStaff VALUES ('ON', 'Ola', 'Nordmann'), ('KH', 'Kari', 'Hansen');
INSERT INTO tbStaffLink VALUES (1, 'Nordmann', 'Hansen');
INSERT INTO tbMainPlan VALUES (1, '2030-03-10 00:00:00', '1899-12-30 11:00:00', '2. søndag i fastetiden', 'Kampen', 'Høymesse',
  'Domkirken', 1, 1, 'Misjonen', 'Orgel', 0, 0, 1, 'Matt 15,21-28', 0, 1, 1, 1, 0, '1 Mos 32,24-31', 'Rom 5,1-5');
INSERT INTO tbFeasts VALUES (1, '2. søndag i fastetiden');
INSERT INTO tbBibleText VALUES (1, '<p>Jesus dro til områdene ved Tyros og Sidon.</p>');
SQL
sqlite3 "$dir/system.mdb" <<SQL
INSERT INTO tbOptions (pName, pValue) VALUES ('PublishToWeb', '1'), ('UseTemplatePublishingDetails', '1'), ('PublishingTemplatePath', 'template.htm');
INSERT INTO tbUserSettings VALUES (1, 3);
SQL
for f in "LP SYNCH.MDB" labsak.mdb; do sqlite3 "$dir/$f" <<SQL
INSERT INTO tbTelsaLiaPlannerDefaultTimeLength VALUES (70);
INSERT INTO tbTelsaLiaPlannerColors VALUES ('52361f08-b97d-4a46-81da-e6cc20fb9401', 255, '64a75711-01e7-4400-bfd1-c81429b7a364');
SQL
done
sqlite3 "$dir/LP SYNCH.MDB" "INSERT INTO tbTelsaLiaPlannerActions (ProductID, Action, LWID, EventLabelID, EventSubject, EventMessage, EventLabelColor, StartDateTime, Location, Success)
  VALUES ('C2F38915-7F6A-4FFB-AD8E-E25DD0D39DD6', 1, 1, 1, 'Høymesse', 'Velkommen til gudstjeneste', 255, '2030-03-10 11:00:00', 'Domkirken', 0);"
sqlite3 "$dir/labsak.mdb" <<SQL
INSERT INTO tbMSteder VALUES ('Domkirken'), ('Kapellet'), ('Menighetshuset');
INSERT INTO tbUtvalg VALUES ('Barnekor'), ('Menighetsråd');
INSERT INTO tbMøter VALUES (7, '2030-04-02 00:00:00', '1899-12-30 18:00:00');
INSERT INTO tbTelsaLiaPlannerActions (ProductID, Action, LWID, EventSubject, EventMessage, EventLabelColor, StartDateTime, Location, Utvalg, Success)
  VALUES ('B5E3521C-5FAE-4186-9871-7BF4C45AB4E2', 1, 7, 'Menighetsrådsmøte', 'Sakliste følger', 255, '2030-04-02 18:00:00', 'Domkirken', 'Barnekor', 0);
SQL
sqlite3 "$dir/BRUKERE.MDB" "INSERT INTO tbSlsUsers VALUES (1, 'Ola Nordmann'), (2, 'Kari Hansen');"
printf '[Files]\nPlanFile=%s/plan.mdb\nSystemFile=%s/system.mdb\nTemplatePath=%s\\\nLiturgyFile=%s/plan.mdb\n' "$dir" "$dir" "$dir" "$dir" > "$dir/TELSALIA.INI"
printf '<h2>[LITURGY] [DATE] [TIME]</h2><p>[LOCATION] - [LITURGICAL_DAY]</p><p>Prest: [PREST], organist: [ORGANIST]</p><p>Dåp: [BAPTIZM]</p>\n' > "$dir/template.htm"
