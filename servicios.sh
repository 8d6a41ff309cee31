# Starts what IxraTec needs on this machine; source it (. ./servicios.sh) from the start command,
# the tests and .ci/run. MariaDB on 127.0.0.1:33306 with user ixratec and databases ixratec and
# ixratec_pruebas (src/schema.sql loaded into each when it is new), CUPS with the CUPS-PDF printer
# as default (the printer's stand-in), and stubs/ (the xdg-open stand-in) on PATH.
RAIZ=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
export PATH="$RAIZ/stubs:$PATH"
DB=${IXRATEC_DB:-/tmp/ixradb}
SQL="mariadb --no-defaults -uroot --socket=$DB/sock"
if ! mariadb-admin --no-defaults -uroot --socket=$DB/sock ping >/dev/null 2>&1; then
  if [ ! -d "$DB/data/mysql" ]; then
    mkdir -p "$DB"
    mariadb-install-db --no-defaults --user=root --datadir="$DB/data" --skip-test-db >"$DB/install.log" 2>&1
  fi
  mariadbd --no-defaults --user=root --datadir="$DB/data" --socket="$DB/sock" --pid-file="$DB/pid" --port=33306 \
    --bind-address=127.0.0.1 --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci >"$DB/server.log" 2>&1 &
  for i in $(seq 150); do
    mariadb-admin --no-defaults -uroot --socket="$DB/sock" ping >/dev/null 2>&1 && break
    sleep 0.2
  done
fi
# ixratec is the program's; the tests empty their own copy, ixratec_pruebas.
for base in ixratec ixratec_pruebas; do
  if ! $SQL -e "use $base" 2>/dev/null; then
    $SQL -e "CREATE DATABASE $base; CREATE USER IF NOT EXISTS 'ixratec'@'127.0.0.1' IDENTIFIED BY 'ixratec'; GRANT ALL ON $base.* TO 'ixratec'@'127.0.0.1';"
    $SQL $base < "$RAIZ/src/schema.sql"
  fi
done
if ! { [ -f /run/cups/cupsd.pid ] && kill -0 "$(cat /run/cups/cupsd.pid)" 2>/dev/null; }; then
  /usr/sbin/cupsd
  for i in $(seq 50); do lpstat -r >/dev/null 2>&1 && break; sleep 0.2; done
fi
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null
lpadmin -d PDF 2>/dev/null
