#!/bin/bash
# Starts the wizard for a module (1 GekOn, 2 WarAn, 3 both) on a fresh copy of the sample package
# (stubs/package), in the environment it needs under Mono. Register CADs first with stubs/CadStandIn.
set -e
here=$(cd "$(dirname "$0")" && pwd)
work=$(mktemp -d /tmp/melrolia-run.XXXX)
cp -r "$here/stubs/package/." "$work/"
cd "$work"
echo "package copy: $work"
export MONO_IOMAP=all ProgramFiles="${ProgramFiles:-/opt}"
exec mono "$here/src/bin/Debug/net48/NorlaNix.exe" "${1:-3}"
