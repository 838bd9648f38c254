#!/usr/bin/env bash
# Builds the tests and runs them under Mono and Xvfb, with a registry and temp folder of their own
# and the stand-ins of stubs/ on PATH.
set -eu
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -nologo -v q
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
work=$(mktemp -d)
export TMPDIR=$work MONO_REGISTRY_PATH=$work/registry MONO_IOMAP=all PATH="$PWD/stubs:$PATH"
set +e
xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Debug/net48/Tests.dll -noappdomain -parallel none -noshadow | tee "$work/out"
status=${PIPESTATUS[0]}
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \3 \4/p' "$work/out" | tail -n 1 | {
    read -r total failed skipped && echo "tests: $((total - failed - skipped)) passed, $failed failed, $skipped skipped"
}
rm -rf "$work"
exit "$status"
