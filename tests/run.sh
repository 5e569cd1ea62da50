#!/usr/bin/env bash
# Builds the browser and its tests, then runs each test in a process of its own under Mono (each
# test drives the program's one main window and its settings); a test passes only when xunit's
# summary says so, not when the process just ends. Needs a display: see README.md.
set -u
cd "$(dirname "$0")"
dotnet build WebBrowser.Tests.vbproj -nologo -v q || exit 1
passed=0 failed=0
for name in $(grep -h -A1 '<Fact>' ./*.vb | grep -oP 'Sub \K\w+'); do
  if timeout 120 mono bin/Debug/net48/xunit.console.exe bin/Debug/net48/WebBrowser.Tests.dll \
      -nologo -noshadow -appdomains denied -parallel none -method "*.$name" | tee -a /dev/stderr |
      grep 'Total: 1, Errors: 0, Failed: 0,' > /dev/null; then
    passed=$((passed + 1))
  else
    failed=$((failed + 1))
  fi
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$passed" -gt 0 ]
