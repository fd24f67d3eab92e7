#!/usr/bin/env python3
# Stand-in for the mail host (SMTP) the program sends through (003 InvoiceCollection.SendAdminMail,
# Services.NotifyByEMail; the host is the MailHost setting, the port the program's mailSettings).
# A small SMTP server on Python's own socketserver: it takes every message it is sent and writes it,
# envelope first, to a file of its own in the mail folder. Usage: smtp.py PORT FOLDER
import os, socketserver, sys, time

port, folder = int(sys.argv[1]), sys.argv[2]
os.makedirs(folder, exist_ok=True)
count = 0


class Session(socketserver.StreamRequestHandler):
    def say(self, line):
        self.wfile.write((line + "\r\n").encode())

    def handle(self):
        global count
        sender, rcpts = "", []
        self.say("220 localhost SMTP stand-in")
        while True:
            line = self.rfile.readline()
            if not line:
                return
            cmd = line.decode(errors="replace").strip()
            verb = cmd[:4].upper()
            if verb in ("EHLO", "HELO"):
                self.say("250 localhost")
            elif verb == "MAIL":
                sender, rcpts = cmd[10:].strip(), []
                self.say("250 OK")
            elif verb == "RCPT":
                rcpts.append(cmd[8:].strip())
                self.say("250 OK")
            elif verb == "DATA":
                self.say("354 End data with <CR><LF>.<CR><LF>")
                body = []
                while True:
                    l = self.rfile.readline()
                    if not l or l.rstrip(b"\r\n") == b".":
                        break
                    body.append(l[1:] if l.startswith(b"..") else l)
                count += 1
                name = os.path.join(folder, "%s-%d.eml" % (time.strftime("%Y%m%d-%H%M%S"), count))
                with open(name, "wb") as f:
                    f.write(("X-Sender: %s\r\nX-Recipients: %s\r\n" % (sender, ", ".join(rcpts))).encode())
                    f.write(b"".join(body))
                self.say("250 OK")
            elif verb == "QUIT":
                self.say("221 Bye")
                return
            else:  # RSET, NOOP and the rest
                self.say("250 OK")


socketserver.ThreadingTCPServer.allow_reuse_address = True
socketserver.ThreadingTCPServer(("127.0.0.1", port), Session).serve_forever()
