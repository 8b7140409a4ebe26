#!/bin/bash
# Installs the Debian packages the module needs to build, run and be tested: Mono (run time of the
# net48 build), the Mono FastCGI host, nginx and PostgreSQL. The .NET SDK builds it.
set -e
need=()
command -v mono >/dev/null || need+=(mono-complete)
command -v fastcgi-mono-server4 >/dev/null || need+=(mono-fastcgi-server4)
command -v nginx >/dev/null || need+=(nginx-light)
command -v pg_lsclusters >/dev/null || need+=(postgresql)
if [ ${#need[@]} -gt 0 ]; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y "${need[@]}"
fi
