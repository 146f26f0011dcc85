#!/usr/bin/env bash
# Builds the library, its tests and the stand-ins, starts the service stand-in, runs the tests
# under Mono, and stops the stand-in. Prints "N passed, N failed" last; exits non-zero when a
# test fails.
set -u
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -nologo -v q || exit 1
dotnet build stubs/ServiceStub/ServiceStub.vbproj -nologo -v q -o stubs/bin || exit 1
dotnet build stubs/System.Management/System.Management.vbproj -nologo -v q -o stubs/bin/wmi || exit 1
dotnet build examples/RunPreset/RunPreset.vbproj -nologo -v q -o examples/bin || exit 1
export MONO_PATH=$PWD/stubs/bin/wmi PATH=$PWD/stubs/bin/tools:$PATH
mono stubs/bin/ServiceStub.exe 8731 >stubs/bin/service.log 2>&1 &
stub=$!
trap 'kill $stub 2>/dev/null' EXIT
for _ in $(seq 50); do grep -q "stand-in on" stubs/bin/service.log && break; sleep 0.2; done
# The runner runs the tests in its own AppDomain, whose .config Mono's settings do not read: it is
# put beside the tests with their .config as its own, and runs them without a second AppDomain.
bin=tests/bin/Debug/net48
cp "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/*.dll "$bin"/
cp "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe "$bin"/
cp "$bin"/Tests.dll.config "$bin"/xunit.console.exe.config
out=$(mktemp)
SERVICE_LOG=$PWD/stubs/bin/service.log xvfb-run -a mono "$bin"/xunit.console.exe "$bin"/Tests.dll -noshadow -appdomains denied -parallel none 2>&1 | tee "$out"
summary=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' "$out" | tail -1)
rm -f "$out"
read -r total errors failed skipped <<<"$(echo "$summary" | grep -o '[0-9]\+' | tr '\n' ' ')"
[ -n "${total:-}" ] || { echo "0 passed, 1 failed"; exit 1; }
echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed, $skipped skipped"
[ $((errors + failed)) -eq 0 ] && [ "$total" -gt 0 ]
