#!/bin/bash
# テスト用ユーザーを追加する (同名があれば置き換え)。使い方: adduser.sh ユーザー パスワード
set -e
RUN=${EZML_MAIL_RUN:-/tmp/ezml-dovecot}
touch "$RUN/users"
grep -v "^$1:" "$RUN/users" > "$RUN/users.tmp" || true
echo "$1:{PLAIN}$2" >> "$RUN/users.tmp"
mv "$RUN/users.tmp" "$RUN/users"
chmod 644 "$RUN/users"
