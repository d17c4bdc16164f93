#!/usr/bin/env python3
# Stand-in for the SMTP server that the program's e-mail notice (ModSendEmail, System.Web.Mail)
# sends through: listens on 127.0.0.1, takes each message and keeps it as a file in a folder.
# Each kept file starts with the envelope (X-Envelope-From/To, X-Greeting: HELO or EHLO, and
# X-Auth-User when the client signed in with AUTH LOGIN or PLAIN), then the message as received.
# Usage: python3 smtpserver.py FOLDER [PORT]   (port 25 by default, the one System.Web.Mail uses)
import base64, os, socketserver, sys

folder = sys.argv[1]
port = int(sys.argv[2]) if len(sys.argv) > 2 else 25


class Session(socketserver.StreamRequestHandler):
    def say(self, line):
        self.wfile.write((line + "\r\n").encode())

    def ask(self, prompt):
        self.say("334 " + prompt)
        return base64.b64decode(self.rfile.readline().strip()).decode(errors="replace")

    def handle(self):
        greeting, user, sender, recipients = "", None, "", []
        self.say("220 127.0.0.1 SMTP stand-in ready")
        for raw in self.rfile:
            line = raw.decode(errors="replace").rstrip("\r\n")
            verb = line[:4].upper()
            if verb in ("HELO", "EHLO"):
                greeting = verb
                if verb == "EHLO":
                    self.say("250-127.0.0.1")
                    self.say("250 AUTH LOGIN PLAIN")
                else:
                    self.say("250 127.0.0.1")
            elif verb == "AUTH":
                words = line.split()
                if words[1].upper() == "PLAIN":
                    plain = base64.b64decode(words[2]) if len(words) > 2 else self.ask("").encode()
                    user = plain.split(b"\0")[1].decode(errors="replace")
                else:
                    user = self.ask(base64.b64encode(b"Username:").decode())
                    self.ask(base64.b64encode(b"Password:").decode())
                self.say("235 Authentication succeeded")
            elif verb == "MAIL":
                sender, recipients = line.split(":", 1)[1].strip(), []
                self.say("250 OK")
            elif verb == "RCPT":
                recipients.append(line.split(":", 1)[1].strip())
                self.say("250 OK")
            elif verb == "DATA":
                self.say("354 End data with <CR><LF>.<CR><LF>")
                lines = []
                for data in self.rfile:
                    if data.rstrip(b"\r\n") == b".":
                        break
                    lines.append(data[1:] if data.startswith(b"..") else data)
                self.keep(greeting, user, sender, recipients, b"".join(lines))
                self.say("250 OK kept")
            elif verb in ("RSET", "NOOP"):
                self.say("250 OK")
            elif verb == "QUIT":
                self.say("221 Bye")
                return
            else:
                self.say("502 Command not implemented")

    def keep(self, greeting, user, sender, recipients, message):
        head = "X-Envelope-From: %s\r\nX-Envelope-To: %s\r\nX-Greeting: %s\r\n" % (sender, ", ".join(recipients), greeting)
        if user is not None:
            head += "X-Auth-User: %s\r\n" % user
        count = len(os.listdir(folder)) + 1
        with open(os.path.join(folder, "%04d.eml.part" % count), "wb") as kept:
            kept.write(head.encode() + message)
        os.rename(os.path.join(folder, "%04d.eml.part" % count), os.path.join(folder, "%04d.eml" % count))


os.makedirs(folder, exist_ok=True)
socketserver.TCPServer.allow_reuse_address = True
with socketserver.TCPServer(("127.0.0.1", port), Session) as server:
    print("listening on 127.0.0.1:%d, keeping messages in %s" % (port, folder), flush=True)
    server.serve_forever()
