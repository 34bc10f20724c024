#!/usr/bin/env bash
# Starts, where not already running, what the Generator's License Request dialog talks to on
# this machine: the licensing web service stand-in (licensing_service.py, port 8080) and Debian's
# aiosmtpd as the SMTP server (port 25), which keeps each mail in the Maildir $BRIRIMEX_MAIL
# (default /tmp/bririmex-mail). Points the dialog's host names at 127.0.0.1 in /etc/hosts.
here=$(cd "$(dirname "$0")" && pwd)
for host in apps.licensing-server.example smtp.net4india.com; do
  grep -qw "$host" /etc/hosts || echo "127.0.0.1 $host" >> /etc/hosts
done
listening() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
listening 8080 || { python3 "$here/licensing_service.py" >/dev/null 2>&1 & }
listening 25 || { /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox "${BRIRIMEX_MAIL:-/tmp/bririmex-mail}" >/dev/null 2>&1 & }
for port in 8080 25; do
  for try in $(seq 50); do listening $port && break; sleep 0.1; done
done
