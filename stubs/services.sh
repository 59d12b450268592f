# Sourced by start.sh and test.sh: brings up what the module needs on this machine.
# PostgreSQL (the database cardhome with the schema of src/schema.sql, loaded when missing), the stand-in
# server for HTTP and SMTP, and the environment that points the program at them.
root=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
export STUB_DATA=${STUB_DATA:-/tmp/brasanor/stubdata}
stub_proxy=http://127.0.0.1:18080   # http_proxy for the program only: dotnet restore must not use it
export MONO_IOMAP=all
export MONO_WINFORMS_XIM_STYLE=disabled   # typing into Mono forms on a bare X server crashes in the input method
export FONTCONFIG_FILE="$root/stubs/fonts.conf"
export PATH="$root/stubs/programs:$PATH"
mkdir -p "$STUB_DATA/files" /tmp/brasanor/E-INVOICE

pg_lsclusters -h | grep -q online || pg_ctlcluster "$(pg_lsclusters -h | awk 'NR==1{print $1}')" main start
psql_pg() { runuser -u postgres -- psql -qtAX -c "$1"; }
if [ "$(psql_pg "select 1 from pg_roles where rolname='sa'")" != 1 ]; then
    psql_pg "create role sa login superuser password 'brasanor'"
fi
if [ "$(psql_pg "select 1 from pg_database where datname='cardhome'")" != 1 ]; then
    psql_pg "create database cardhome owner sa"
    PGPASSWORD=brasanor psql -qX -h 127.0.0.1 -U sa -d cardhome -v ON_ERROR_STOP=1 \
        -c 'create schema dbo' -f "$root/stubs/OleDb/compat.sql" -f "$root/src/schema.sql"
fi

if ! (exec 3<>/dev/tcp/127.0.0.1/18080) 2>/dev/null; then
    dotnet build -nologo -v q "$root/stubs/Server/StubServer.vbproj" >/dev/null
    nohup mono "$root/stubs/Server/bin/Debug/net48/StubServer.exe" "$STUB_DATA" > "$STUB_DATA/server.log" 2>&1 &
    for _ in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/18080) 2>/dev/null && break; sleep 0.2; done
fi
