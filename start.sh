#!/usr/bin/env bash
# Starts the program under Mono.
set -eu
cd "$(dirname "$0")/bin"
export MONO_IOMAP=all
exec mono MimeRia.Infrastructure.Shell.exe "$@"
