# Stand-ins for the servers and the browser the program calls (stubs/server/StubServer.vb). Source it from bash
# (". stubs/env.sh"): it makes the HTTPS certificate when missing, trusts it for Mono, starts the stub server in the
# background on loopback, and exports the settings below together with http_proxy, no_proxy and BROWSER.
# stub_stop stops the server. Nothing is built here: dotnet build -c Release stubs/server/StubServer.vbproj.
#   STUB_HTTP_PORT   (18080) proxy port; https://www.bankservice.example/... and https://www.finance-app.example/...
#   STUB_OFX_PORT    (18443) the OFX bank at STUB_OFX_URL=https://localhost:$STUB_OFX_PORT/ofx
#   STUB_STATE_DIR   (stubs/server/run) certificate, server.log, and the files below
#   STUB_BANK_DATA   ($STUB_STATE_DIR/bank.txt, copied from stubs/server/bank.txt when missing; the bank writes to it)
#   STUB_BANK_LIST   (stubs/server/banks.txt)
#   STUB_REPORT_LOG  ($STUB_STATE_DIR/bank-requests.log) one line per missing-bank report
#   STUB_BROWSER_LOG ($STUB_STATE_DIR/browser.log) one line per page the program opened
#   STUB_SERVER_EXE  (stubs/server/bin/Release/net48/StubServer.exe)
# Run as root, it puts the certificate into Mono's machine trust store (/usr/share/.mono), so that it is trusted
# whatever XDG_CONFIG_HOME a program runs with (the tests change it); otherwise into Mono's user trust store under
# ${XDG_CONFIG_HOME:-~/.config}, so it is trusted by programs run with the same XDG_CONFIG_HOME. BROWSER is read by
# xdg-open and holds the server's path, which must have no spaces. (Mono 6.8's Process.Start(url) fails before it
# would call xdg-open; Process.Start("xdg-open", url) works.)
stub_root=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
: "${STUB_HTTP_PORT:=18080}" "${STUB_OFX_PORT:=18443}" "${STUB_STATE_DIR:=$stub_root/stubs/server/run}"
: "${STUB_BANK_DATA:=$STUB_STATE_DIR/bank.txt}" "${STUB_BANK_LIST:=$stub_root/stubs/server/banks.txt}"
: "${STUB_REPORT_LOG:=$STUB_STATE_DIR/bank-requests.log}" "${STUB_BROWSER_LOG:=$STUB_STATE_DIR/browser.log}"
: "${STUB_SERVER_EXE:=$stub_root/stubs/server/bin/Release/net48/StubServer.exe}"
STUB_CERT_P12=$STUB_STATE_DIR/localhost.p12
export STUB_HTTP_PORT STUB_OFX_PORT STUB_STATE_DIR STUB_BANK_DATA STUB_BANK_LIST STUB_REPORT_LOG STUB_BROWSER_LOG STUB_CERT_P12
mkdir -p "$STUB_STATE_DIR"
[ -f "$STUB_BANK_DATA" ] || cp "$stub_root/stubs/server/bank.txt" "$STUB_BANK_DATA"
if [ ! -f "$STUB_CERT_P12" ]; then
  # A subject of its own: Mono's store names a certificate by its subject's hash, and cert-sync would drop this one
  # together with an earlier run's of the same subject.
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=localhost/O=Stub bank $(date +%s%N)" -addext subjectAltName=DNS:localhost,DNS:www.bankservice.example,DNS:www.finance-app.example \
    -keyout "$STUB_STATE_DIR/localhost.key" -out "$STUB_STATE_DIR/localhost.pem" 2>/dev/null
  # Mono 6.8 cannot read OpenSSL 3's default PKCS#12 ciphers.
  openssl pkcs12 -export -in "$STUB_STATE_DIR/localhost.pem" -inkey "$STUB_STATE_DIR/localhost.key" -passout pass: \
    -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 -out "$STUB_CERT_P12"
fi
# cert-sync leaves in the store only the certificates it is given, so give it the system's (machine store) or those
# already there (user store) too.
if [ "$(id -u)" = 0 ]; then
  cat /etc/ssl/certs/ca-certificates.crt "$STUB_STATE_DIR/localhost.pem" > "$STUB_STATE_DIR/trust.pem"
  cert-sync --quiet "$STUB_STATE_DIR/trust.pem" >/dev/null
else
  { cat "$STUB_STATE_DIR/localhost.pem"
    find "${XDG_CONFIG_HOME:-$HOME/.config}/.mono/new-certs/Trust" -type f -exec cat {} + 2>/dev/null || :; } > "$STUB_STATE_DIR/trust.pem"
  cert-sync --quiet --user "$STUB_STATE_DIR/trust.pem" >/dev/null
fi
: > "$STUB_STATE_DIR/server.log"
mono "$STUB_SERVER_EXE" >> "$STUB_STATE_DIR/server.log" 2>&1 &
STUB_PID=$!
until grep -q '^listening' "$STUB_STATE_DIR/server.log"; do
  kill -0 "$STUB_PID" 2>/dev/null || { cat "$STUB_STATE_DIR/server.log" >&2; return 1; }
  sleep 0.1
done
export http_proxy=http://127.0.0.1:$STUB_HTTP_PORT no_proxy=localhost,127.0.0.1 STUB_OFX_URL=https://localhost:$STUB_OFX_PORT/ofx
export BROWSER="mono $STUB_SERVER_EXE --browse"
stub_stop() { kill "$STUB_PID" 2>/dev/null; wait "$STUB_PID" 2>/dev/null || :; }
