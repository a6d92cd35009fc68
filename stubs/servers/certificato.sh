#!/bin/sh
# Certificate for the e-invoice API stand-in (server_sdi.vb), which the program reaches over HTTPS
# at the vendor's host names. It makes a local CA and a server certificate for those names, puts
# the server certificate and its key as the PKCS#12 file the stand-in's listener loads for port 443
# (the current user's ~/.config/.mono/httplistener/443.pfx, no password, in SHA1-3DES: Mono's btls
# TLS library reads no other, such as OpenSSL 3's default), and adds the CA to the system's trust with
# update-ca-certificates, whose ca-certificates-mono hook copies it into Mono's store (cert-sync),
# so the program's HttpWebRequest accepts the certificate. Run it as root, the user that starts
# the stand-ins (ports 21, 80 and 443). Each run replaces the previous CA; the CA's key is
# deleted once the server certificate is signed. Needs openssl and ca-certificates-mono.
set -e
ascolto="$HOME/.config/.mono/httplistener"
mkdir -p "$ascolto"
lavoro=$(mktemp -d)
cd "$lavoro"
nomi="auth.fatturazioneelettronica.aruba.it demoauth.fatturazioneelettronica.aruba.it ws.fatturazioneelettronica.aruba.it demows.fatturazioneelettronica.aruba.it"
san=$(for n in $nomi; do printf 'DNS:%s,' "$n"; done | sed 's/,$//')
openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=qualera stand-in CA $(date +%Y%m%d%H%M%S)" \
  -addext "basicConstraints=critical,CA:TRUE" -addext "keyUsage=critical,keyCertSign,cRLSign" \
  -keyout ca.key -out ca.crt 2>/dev/null
openssl req -newkey rsa:2048 -nodes -subj "/CN=ws.fatturazioneelettronica.aruba.it" -keyout server.key -out server.csr 2>/dev/null
printf 'subjectAltName=%s\nbasicConstraints=CA:FALSE\nkeyUsage=digitalSignature,keyEncipherment\nextendedKeyUsage=serverAuth\n' "$san" > estensioni.cnf
openssl x509 -req -in server.csr -CA ca.crt -CAkey ca.key -CAcreateserial -days 3650 -extfile estensioni.cnf -out server.crt 2>/dev/null
openssl pkcs12 -export -in server.crt -inkey server.key -out "$ascolto/443.pfx" -passout pass: \
  -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1
cp ca.crt /usr/local/share/ca-certificates/qualera-stand-in.crt
update-ca-certificates
cd /
rm -rf "$lavoro"
