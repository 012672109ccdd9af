#!/bin/bash
# メールファイルをユーザーの Maildir/new に置く。使い方: putmail.sh ユーザー ファイル
set -e
RUN=${EZML_MAIL_RUN:-/tmp/ezml-dovecot}
MD="$RUN/mail/$1/Maildir"
mkdir -p "$MD/new" "$MD/cur" "$MD/tmp"
F="$(date +%s).P$$R$RANDOM.ezml"
cp "$2" "$MD/tmp/$F"
mv "$MD/tmp/$F" "$MD/new/$F"
chown -R mail:mail "$RUN/mail/$1"
