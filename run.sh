#!/usr/bin/env bash
# CalriLia's two commands (README):
#   ./run.sh test   installs what is missing, starts MariaDB and the file server, loads db/, builds, runs the tests
#   ./run.sh start  starts the same services, builds if needed and starts the program
set -euo pipefail
cd "$(dirname "$0")"
raiz=$(pwd)
exe=src/bin/Debug/net48/CalriLia.exe
export LANG=es_AR.UTF-8 MONO_IOMAP=all

instala() {
  local falta=""
  for p in mono-complete mariadb-server xvfb xauth locales python3-pyftpdlib; do
    dpkg -s "$p" >/dev/null 2>&1 || falta="$falta $p"
  done
  if [ -n "$falta" ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $falta >/dev/null
  fi
  if ! locale -a | grep -qi '^es_AR.utf8$'; then
    sed -i 's/^# *\(es_AR.UTF-8\)/\1/' /etc/locale.gen
    grep -q '^es_AR.UTF-8' /etc/locale.gen || echo 'es_AR.UTF-8 UTF-8' >> /etc/locale.gen
    locale-gen >/dev/null
  fi
}

# MariaDB on 127.0.0.1, and the file server (FTP) serving files/ under the users and passwords the settings name (app.config).
servicios() {
  mysqladmin ping >/dev/null 2>&1 || service mariadb start >/dev/null
  grep -q 'files\.example' /etc/hosts || echo '127.0.0.1 files.example' >> /etc/hosts
  if ! (exec 3<>/dev/tcp/127.0.0.1/21) 2>/dev/null; then
    nohup /usr/bin/python3 - "$raiz/files" >/tmp/calrilia-ftp.log 2>&1 <<'PY' &
import sys
from pyftpdlib.authorizers import DummyAuthorizer, AuthenticationFailed
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer
claves = {"calrilia": {"calrilia-ftp"}, "usuario.example": {"<FTP_PASSWORD>", "PASSWORD_PLACEHOLDER"},
          "usuario_ftp": {"<PASSWORD>"}, "usuario_fotos": {"FTP_PASSWORD_PLACEHOLDER"}}
class Usuarios(DummyAuthorizer):
    def validate_authentication(self, username, password, handler):
        if password not in claves.get(username, ()):
            raise AuthenticationFailed("Authentication failed.")
autorizador = Usuarios()
for u in claves:
    autorizador.add_user(u, "", sys.argv[1], perm="elradfmwMT")
FTPHandler.authorizer = autorizador
FTPServer(("127.0.0.1", 21), FTPHandler).serve_forever()
PY
    for _ in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/21) 2>/dev/null && break; sleep 0.2; done
  fi
}

case "${1:-}" in
  test)
    instala
    servicios
    mysql -u root < db/evnevia.sql
    dotnet build src/CalriLia.vbproj -v q -nologo
    xvfb-run -a dotnet test tests/CalriLia.Tests.vbproj -nologo
    ;;
  start)
    instala
    servicios
    mysql -u root -e 'USE evnevia' 2>/dev/null || mysql -u root < db/evnevia.sql
    [ -f "$exe" ] || dotnet build src/CalriLia.vbproj -v q -nologo
    if [ -n "${DISPLAY:-}" ]; then mono "$exe"; else xvfb-run -a mono "$exe"; fi
    ;;
  *)
    echo "usage: $0 test|start" >&2; exit 2
    ;;
esac
