#!/usr/bin/env bash
# Builds everything and runs all the tests under Xvfb (with a window manager, so windows get
# activated) against the stand-in server. Mono's WinForms is not safe with the program's
# progress window painting on its own thread: when the runtime itself dies by a signal, or its
# X11 driver fails (exit code 2), the run is made again, three runs at most; a failed test or any
# other unhandled exception fails at once.
set -u
cd "$(dirname "$0")/.."
bash stubs/start-server.sh && dotnet build tests/DataMaintain.Tests.vbproj || exit 1
export MONO_IOMAP=all PATH="$PWD/stubs:$PATH"
for lan in 1 2 3; do
  xvfb-run -a -s "-screen 0 1024x768x24" sh -c 'openbox & sleep 1; timeout -s KILL 900 mono tests/bin/DataMaintain.Tests.exe'
  rc=$?
  [ $rc -lt 128 ] && [ $rc -ne 2 ] && exit $rc
  echo "The test run was ended by Mono itself (exit code $rc); running it again."
done
exit $rc
