# SMTP server for the mail tests: listens on 127.0.0.1:<port> and keeps each delivered message as a
# file in the Maildir <folder> (aiosmtpd's Mailbox handler; Debian's python3-aiosmtpd, run it with
# /usr/bin/python3). Prints "ready" once it accepts connections. Usage: smtp_sink.py <port> <folder>
import sys, time
from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox

Controller(Mailbox(sys.argv[2]), hostname="127.0.0.1", port=int(sys.argv[1])).start()
print("ready", flush=True)
while True:
    time.sleep(60)
