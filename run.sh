#!/bin/bash
# Starts the programs as a user would: builds, lays out run/ (all lower-case, with a link under each
# mixed-case name that the launcher starts), starts PostgreSQL with the schema, the data server and
# the update server stand-ins, writes EvreniaSetup.ini beside each program, then runs the launcher.
# Log in as admin / Admin@2026. Without a DISPLAY it starts Xvfb. RUN_DIR, BUILD_SLOT and the *_PORT
# variables let several starts share the machine.
set -u
ROOT=$(cd "$(dirname "$0")" && pwd)
cd "$ROOT"
dotnet build EvreNia.sln -nologo -v q -clp:ErrorsOnly || exit 1
gcc -shared -fPIC -O2 -o stubs/kernel32/libkernel32.so stubs/kernel32/kernel32.c || exit 1
export PGPORT=${PGPORT:-25432} DATA_PORT=${DATA_PORT:-25480} UPDATE_PORT=${UPDATE_PORT:-25470}
RUN=${RUN_DIR:-$ROOT/run}
BIN=bin${BUILD_SLOT:+.$BUILD_SLOT}
export LOGDIR=$RUN/logs
. tests/services.sh
trap stop_services EXIT; trap 'exit 1' INT TERM
mkdir -p "$LOGDIR" "$RUN/update"
start_db "$RUN/pg" "$PGPORT" || exit 1
start_data_server "$DATA_PORT" || exit 1
printf '[EVRENIA_UPDATE]\r\nVersionID=20261214\r\n' > "$RUN/update/EvreniaServerUpdate.txt"
cp "$RUN/update/EvreniaServerUpdate.txt" "$RUN/update/EvreNiaServerUpdate.txt"
# Moodle web service and SMTP stand-ins, at the addresses the seeded system parameters name.
dotnet "$(find stubs/MoodleServer/$BIN -name MoodleServer.dll | head -1)" 8091 unisystem-token >"$LOGDIR/moodle.log" 2>&1 &
PIDS+=($!)
mkdir -p "$RUN/mail"
dotnet "$(find stubs/SmtpSink/$BIN -name SmtpSink.dll | head -1)" 2525 "$RUN/mail" >"$LOGDIR/smtp.log" 2>&1 &
PIDS+=($!)
python3 -m http.server "$UPDATE_PORT" --bind 127.0.0.1 --directory "$RUN/update" >"$LOGDIR/update.log" 2>&1 &
PIDS+=($!)

ini() {
    printf '[EVRENIA_SERVER]\r\nDBType=1\r\nServerName=http://127.0.0.1:%s\r\nServerIP=\r\nPort=0\r\nHostName=\r\nDatabaseName=evrenia\r\nDatabaseFile=\r\n[EVRENIA_UPDATE]\r\nURL=http://127.0.0.1:%s\r\nVersionID=20261214\r\nRunFile=%s\r\n[EVRENIA_LANG]\r\nLang=0\r\nLangDefault=0\r\n' \
        "$DATA_PORT" "$UPDATE_PORT" "$2" > "$1/EvreniaSetup.ini"
    ln -sf EvreniaSetup.ini "$1/EvreNiaSetup.ini"
}
# The launcher runs from run/evrenia and starts each program from its folder there (a link under the
# mixed-case name it starts, to the lower-case folder the program looks its settings up under); each
# program folder holds its settings (RunFile: the program, which the updater restarts) and UUpdater.exe.
APP=$RUN/evrenia
# program folder (lower case), the name the launcher starts it under, its build output, its exe
place() {
    local dir=$APP/$1 out
    out=$(dirname "$(find "$ROOT/$3" -name "$4" -path "*$BIN/Debug/*" 2>/dev/null | head -1)")
    [ -f "$out/$4" ] || return 0
    mkdir -p "$dir"; cp -r "$out"/. "$dir"/
    [ -n "$2" ] && ln -sfn "$1" "$APP/$2"
    [ -f "$ROOT/003_UnionUpdate/src/$BIN/Debug/UUpdater.exe" ] && cp "$ROOT"/003_UnionUpdate/src/$BIN/Debug/UUpdater.exe "$dir"/
    ini "$dir" "$4"
}
place . "" 001_EvreNiaMain/src EvreNiaMain.exe
place unisystem UniSystem 002_UniSystem/src UniSystem.exe
place unimark UniMark 004_UniMark/src UniMark.exe
place cyritor CyriTor 006_CYRITOR/src CYRITOR.exe
[ -z "${DISPLAY:-}" ] && start_xvfb
export MONO_IOMAP=all LD_LIBRARY_PATH=$ROOT/stubs/kernel32:${LD_LIBRARY_PATH:-}
# The programs run under the users' regional settings, vi-VN (day-first dates, decimal comma).
cd "$APP" && LANG=vi_VN.UTF-8 mono EvreNiaMain.exe
