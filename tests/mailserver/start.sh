#!/bin/bash
# EzML テスト用メールサーバー (dovecot) を 127.0.0.1 で起動する (root で実行)。
#   POP3 1110 / POP3S 1995 / IMAP 1143 / IMAPS 1993
# 実行フォルダ: $EZML_MAIL_RUN (既定 /tmp/ezml-dovecot)
#   ca.crt ca.key      テスト CA (初回だけ作る。起動のたびに cert-sync --user で Mono に信頼させる)
#   server.crt/.key    localhost と IP 127.0.0.1 の証明書 (CA 署名)
#   users              "ユーザー:{PLAIN}パスワード" の行 (adduser.sh。再起動不要)
#   mail/USER/Maildir/{new,cur,tmp}  各ユーザーのメール (putmail.sh は new に置く。
#                      rm -rf mail/USER で空に戻る)
#   dovecot.conf dovecot.log base/ state/
set -e
HERE=$(cd "$(dirname "$0")" && pwd)
RUN=${EZML_MAIL_RUN:-/tmp/ezml-dovecot}
mkdir -p "$RUN/base" "$RUN/state" "$RUN/mail"
touch "$RUN/users"

# テスト CA (一度だけ作る)。Mono の利用者ストア (~/.config/.mono) に入れる
if [ ! -f "$RUN/ca.crt" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=EzML Test CA" \
    -addext "basicConstraints=critical,CA:TRUE" -addext "keyUsage=critical,keyCertSign,cRLSign" \
    -keyout "$RUN/ca.key" -out "$RUN/ca.crt" 2>/dev/null
  rm -f "$RUN/server.crt"
fi
cert-sync --quiet --user "$RUN/ca.crt"
# サーバー証明書: Mono は IP の名前を SAN の DNS 名と比べるので DNS:127.0.0.1 も入れる
if [ ! -f "$RUN/server.crt" ]; then
  openssl req -newkey rsa:2048 -nodes -subj "/CN=localhost" \
    -keyout "$RUN/server.key" -out "$RUN/server.csr" 2>/dev/null
  printf 'subjectAltName=DNS:localhost,DNS:127.0.0.1,IP:127.0.0.1\nextendedKeyUsage=serverAuth\nbasicConstraints=CA:FALSE\n' > "$RUN/server.ext"
  openssl x509 -req -in "$RUN/server.csr" -CA "$RUN/ca.crt" -CAkey "$RUN/ca.key" -CAcreateserial \
    -days 3650 -sha256 -extfile "$RUN/server.ext" -out "$RUN/server.crt" 2>/dev/null
  chmod 600 "$RUN/server.key"
fi

# メールはすべて mail ユーザーの持ち物 (dovecot は root で起動する)
chown mail:mail "$RUN/mail"
sed -e "s|@RUN@|$RUN|g" "$HERE/dovecot.conf" > "$RUN/dovecot.conf"

"$HERE/stop.sh" 2>/dev/null || true
dovecot -c "$RUN/dovecot.conf"

# ポートが応答するまで待つ
for p in 1110 1995 1143 1993; do
  for i in $(seq 50); do
    (exec 3<>/dev/tcp/127.0.0.1/$p) 2>/dev/null && break
    sleep 0.2
  done
  (exec 3<>/dev/tcp/127.0.0.1/$p) 2>/dev/null || { echo "dovecot: port $p not answering, see $RUN/dovecot.log" >&2; exit 1; }
done
echo "dovecot started in $RUN"
