#!/bin/sh
# Certificate for the e-invoice API stand-in (server_sdi.vb), which the program reaches over HTTPS
# at the vendor's host names. It makes a local CA and a server certificate for those names,
# puts the server certificate where Mono's HttpListener takes it for port 443
# (~/.config/.mono/httplistener/443.cer and 443.pvk) and adds the CA to the current user's Mono
# trust store (cert-sync --user), so the program's HttpWebRequest accepts it. Run it as the user
# that runs the stand-ins and the program. Needs openssl and cert-sync (mono-devel).
set -e
cartella="${1:-$HOME/.config/.mono/httplistener-ca}"
mkdir -p "$cartella" "$HOME/.config/.mono/httplistener"
cd "$cartella"
nomi="auth.fatturazioneelettronica.aruba.it demoauth.fatturazioneelettronica.aruba.it ws.fatturazioneelettronica.aruba.it demows.fatturazioneelettronica.aruba.it"
san=$(for n in $nomi; do printf 'DNS:%s,' "$n"; done | sed 's/,$//')
openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=qualera stand-in CA" \
  -addext "basicConstraints=critical,CA:TRUE" -addext "keyUsage=critical,keyCertSign,cRLSign" \
  -keyout ca.key -out ca.crt 2>/dev/null
openssl req -newkey rsa:2048 -nodes -subj "/CN=ws.fatturazioneelettronica.aruba.it" -keyout server.key -out server.csr 2>/dev/null
printf 'subjectAltName=%s\nbasicConstraints=CA:FALSE\nkeyUsage=digitalSignature,keyEncipherment\nextendedKeyUsage=serverAuth\n' "$san" > estensioni.cnf
openssl x509 -req -in server.csr -CA ca.crt -CAkey ca.key -CAcreateserial -days 3650 -extfile estensioni.cnf -out server.crt 2>/dev/null
openssl x509 -in server.crt -outform DER -out "$HOME/.config/.mono/httplistener/443.cer"
openssl rsa -in server.key -outform PVK -pvk-none -out "$HOME/.config/.mono/httplistener/443.pvk" 2>/dev/null
cert-sync --user ca.crt
