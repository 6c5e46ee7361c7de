# Shared set-up of ./build-and-test and ./start (sourced, not run):
# installs the Debian packages the program needs when missing, starts PostgreSQL on 127.0.0.1
# and gives the functions that create a database from db/.
ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
export MONO_IOMAP=all
export PATH="$ROOT/stubs/bin:$PATH"
export DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1
PG_VERSION=15
DB_HOST=127.0.0.1
DB_PORT=5432
DB_USER=invuser
DB_PASSWORD=invuser
# The program's users run it in es-CO (day-first dates, decimal comma): ./start and the tests run
# Mono in this locale (Mono takes its culture from LC_ALL or LANG).
PROGRAM_LOCALE=es_CO.UTF-8

install_packages() {
  local missing=()
  command -v mono >/dev/null || missing+=(mono-complete)
  command -v xvfb-run >/dev/null || missing+=(xvfb xauth)
  [ -x /usr/lib/postgresql/$PG_VERSION/bin/postgres ] || missing+=(postgresql)
  [ -e /usr/share/i18n/locales/${PROGRAM_LOCALE%%.*} ] || missing+=(locales)
  if [ ${#missing[@]} -gt 0 ]; then
    echo "installing: ${missing[*]}"
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${missing[@]}" >/dev/null
  fi
  # The SQLLDR stand-in reads the decimal mark of this locale, so the system must have it.
  locale -a | grep -qix "${PROGRAM_LOCALE/UTF-8/utf8}" || localedef -i "${PROGRAM_LOCALE%%.*}" -f UTF-8 "$PROGRAM_LOCALE"
}

start_postgres() {
  if ! pg_lsclusters -h | grep -q "^$PG_VERSION main"; then
    pg_createcluster $PG_VERSION main >/dev/null
  fi
  if ! pg_lsclusters -h | grep -q "^$PG_VERSION main .* online"; then
    pg_ctlcluster $PG_VERSION main start
  fi
  for _ in $(seq 1 30); do
    pg_isready -h $DB_HOST -p $DB_PORT -q && break
    sleep 1
  done
  su postgres -c "psql -q -v ON_ERROR_STOP=1 -d postgres" <<SQL
DO \$\$ BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = '$DB_USER') THEN
    CREATE ROLE $DB_USER LOGIN SUPERUSER PASSWORD '$DB_PASSWORD';
  END IF;
END \$\$;
SQL
}

# create_database NAME [keep]: (re)creates NAME from db/*.sql; with "keep" an existing one stays.
create_database() {
  local name=$1
  if [ "${2:-}" = keep ] && su postgres -c "psql -tAc \"SELECT 1 FROM pg_database WHERE datname = '$name'\"" | grep -q 1; then
    return 0
  fi
  su postgres -c "dropdb --if-exists $name && createdb -O $DB_USER $name"
  local f
  for f in "$ROOT"/db/*.sql; do
    [ -e "$f" ] || continue
    PGPASSWORD=$DB_PASSWORD psql -q -v ON_ERROR_STOP=1 -h $DB_HOST -p $DB_PORT -U $DB_USER -d $name -f "$f" >/dev/null
  done
}

build_solution() {
  (cd "$ROOT" && dotnet build PRIVEREL.sln -nologo -v q -clp:ErrorsOnly)
}
