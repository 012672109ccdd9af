#!/bin/bash
# EzML.exe と Setup.exe をビルドし、テスト用サーバー (dovecot、stubs/web の http.server) を
# 127.0.0.1 で起動して、すべてのテストを Mono + Xvfb で実行する。
# 最後の行は「N passed, N failed」。ビルドかテストが失敗すると 0 以外で終わる。
set -u
cd "$(dirname "$0")"
TESTS="tests/EzMLTests tests/SetupTests"

for t in $TESTS; do
  dotnet build "$t/$(basename "$t").vbproj" -nologo -v q || exit 1
done

tests/mailserver/start.sh || exit 1
python3 -m http.server 8089 --bind 127.0.0.1 --directory stubs/web >/dev/null 2>&1 &
WEB=$!
trap 'kill $WEB 2>/dev/null; tests/mailserver/stop.sh >/dev/null 2>&1' EXIT

XUNIT=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
DLLS=$(for t in $TESTS; do echo "$t/bin/Debug/$(basename "$t").dll"; done)
LOG=$(mktemp)
MONO_IOMAP=all timeout 1800 xvfb-run -a -s "-screen 0 1024x768x24" \
  mono "$XUNIT" $DLLS -noshadow -parallel none 2>&1 | tee "$LOG"
RC=${PIPESTATUS[0]}

# xunit の集計 (Total, Errors, Failed, Skipped) を足し合わせる
sed -n 's/.*Total: *\([0-9]*\), Errors: *\([0-9]*\), Failed: *\([0-9]*\), Skipped: *\([0-9]*\).*/\1 \2 \3 \4/p' "$LOG" |
  awk '{ t+=$1; e+=$2; f+=$3; s+=$4 }
    END { printf "%d passed, %d failed", t-e-f-s, e+f; if (s) printf ", %d skipped", s; print "" }'
rm -f "$LOG"
exit $RC
