#!/bin/bash
# start.sh で起動した dovecot を止める
RUN=${EZML_MAIL_RUN:-/tmp/ezml-dovecot}
[ -f "$RUN/dovecot.conf" ] && [ -f "$RUN/base/master.pid" ] || exit 0
dovecot -c "$RUN/dovecot.conf" stop
