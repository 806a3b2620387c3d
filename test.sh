#!/usr/bin/env bash
# Builds every part on the CI list (Cybenix.sln) and runs the tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build Cybenix.sln -c Release -nologo -v q
runner="$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472)/xunit.console.exe"
results="$(mktemp)"
# The results file decides: after it is written, Mono's shutdown sometimes aborts a timer thread of a
# program under test mid-sort and reports that as unhandled, which gives the runner a non-zero code, or waits
# on a poll of a server the tests have stopped (the run itself takes about two and a half minutes).
# timeout leads its own process group: once the runner has ended, however it ended, the programs that the
# tests started (the stand-in server, MeldeTo, the data server) go with it and hold no pipe of the caller open.
# A run that Mono ended before the results were written (a native crash in its drawing libraries, which the
# programs' timer threads use beside the UI thread: about one run in fifteen), or that hung past the timeout (a
# hang not yet pinned, about one run in three), is run again, up to three times in all.
# Each run starts with no saved settings (Mono's registry and the programs' files under HOME): what an earlier
# run saved (the interface language, a layout) would send this run's sign-ins down other paths. Its HOME holds
# the stand-in sound card (stubs/alsa/asoundrc) as .asoundrc, for a machine with none.
for attempt in 1 2 3; do
  home="$(mktemp -d)"; cp stubs/alsa/asoundrc "$home/.asoundrc"
  HOME="$home" timeout 600 xvfb-run -a mono "$runner" tests/bin/Release/Tests.dll -parallel none -noappdomain -xml "$results" &
  run=$!
  wait "$run" || true
  kill -KILL -- "-$run" 2>/dev/null || true
  grep -q '<assembly ' "$results" && break
done
grep -q '<assembly ' "$results" && ! grep -Eq '<assembly [^>]*(failed|errors)="[1-9]' "$results"
