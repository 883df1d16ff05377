#!/bin/bash
# 医事(会計)システムの代役の準備。本物の医事システムの代わりに、SQL Server の代役と同じ私設
# PostgreSQL クラスタ(<repo>/run、stubs/SqlServer/service.sh が起動)にデータベース MEDICAL を作り、
# 患者マスタ TK01_KANJYA(TK01_KANJYA.sql)を流す。002_MedicalSystemLink は Debian の unixODBC と
# psqlODBC ドライバー(odbc-postgresql)で接続する(設定は bin/MedicalSystemLink.dll.config)。
# ODBC ドライバー "PostgreSQL Unicode" が /etc/odbcinst.ini に無ければ登録する。
#   setup.sh [ソケットのフォルダー [ポート]]   既定は service.sh と同じ(<repo>/run/pgsock、SqlServer.conf の PgPort)
# PostgreSQL が動いている間に root で流す。何度流してもよい。
set -u

HERE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
REPO="$(cd "$HERE/../.." && pwd)"
SOCK="${1:-$(dirname "$(readlink -f "$REPO/run/pgdata")")/pgsock}"
PORT="${2:-$(sed -n 's/^[[:space:]]*PgPort[[:space:]]*=[[:space:]]*//p' "$REPO/stubs/SqlServer/SqlServer.conf" | tail -n 1 | tr -d '\r ')}"
DB=MEDICAL
export PGOPTIONS="-c client_min_messages=warning"
PSQL=(psql -X -q -h "$SOCK" -p "$PORT" -U postgres -v ON_ERROR_STOP=1)

# ODBC ドライバーの登録
if ! odbcinst -q -d -n "PostgreSQL Unicode" >/dev/null 2>&1; then
    printf '[PostgreSQL Unicode]\nDescription=PostgreSQL ODBC driver (Unicode version)\nDriver=psqlodbcw.so\nSetup=libodbcpsqlS.so\n' |
        odbcinst -i -d -r >/dev/null || exit 1
fi

# データベースと表
if [ -z "$("${PSQL[@]}" -d postgres -tAc "SELECT 1 FROM pg_database WHERE datname='$DB'")" ]; then
    "${PSQL[@]}" -d postgres -c "CREATE DATABASE \"$DB\"" || exit 1
fi
"${PSQL[@]}" -d "$DB" -f "$HERE/TK01_KANJYA.sql" || exit 1
echo "MedicalSystem stand-in ready: database $DB on $SOCK:$PORT"
