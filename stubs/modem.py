#!/usr/bin/env python3
"""Stand-in for a caller-ID voice modem on a serial port (the device behind the program's Rs232
class, COM port n = /dev/ttyS(n-1) off Windows).

  modem.py serve [--port /dev/ttyS4]   socat makes the port a pseudo-terminal; the modem answers
                                       AT commands on it (echo, CRLF-framed OK/ERROR) and logs them.
  modem.py call --number 5550100 [--name "JOHN SMITH"] [--form text|sdmf|mdmf] [--raw]
               [--tag MESG=] [--bad-checksum] [--rings 3] [--port /dev/ttyS4]
                                       asks the running modem for an incoming call: RING, caller ID
                                       after the first ring, more RINGs until answered (AT A).

Caller ID follows the modem's setting: AT+VCID=1 sends the text tags DATE=, TIME=, NMBR=, NAME=;
AT+VCID=2 sends the MDMF message as hex text after the tag MESG=; AT+VCID=0 sends none. --form picks
the form whatever the setting: sdmf/mdmf messages go as hex text, or as raw bytes with --raw; --tag ""
sends them with no tag. Requests travel through the control FIFO /tmp/modem-<port name>.ctl.
"""
import argparse, ctypes, datetime, json, os, select, subprocess, sys, time

CID_COMMANDS = ('+VCID', '#CID', '%CCID', '#CC', '*ID')


def cid_message(form, number, name, when, bad_checksum):
    """SDMF (0x04) or MDMF (0x80) message: type, length, data, checksum (sum of all bytes is 0 mod 256)."""
    stamp = when.strftime('%m%d%H%M').encode()
    if form == 'sdmf':
        body = stamp + number.encode()
        msg = bytes([0x04, len(body)]) + body
    else:
        body = b''.join(bytes([code, len(value)]) + value
                        for code, value in ((1, stamp), (2, number.encode()), (7, name.encode())) if value)
        msg = bytes([0x80, len(body)]) + body
    checksum = -sum(msg) & 0xFF
    return msg + bytes([checksum ^ 0x55 if bad_checksum else checksum])


class Modem:
    def __init__(self, port, cid_command):
        self.cid_command, self.vcid, self.echo = cid_command, '0', True
        self.line, self.dialing, self.off_hook, self.events = b'', None, False, []
        self.socat = subprocess.Popen(['socat', 'PTY,link=%s,rawer,mode=666' % port, 'STDIO'],
                                      stdin=subprocess.PIPE, stdout=subprocess.PIPE, bufsize=0,
                                      preexec_fn=lambda: ctypes.CDLL(None).prctl(1, 15))  # socat ends with the modem

    def send(self, text):
        data = text if isinstance(text, bytes) else text.encode('latin-1')
        self.socat.stdin.write(data)
        self.socat.stdin.flush()

    def reply(self, text):
        self.send('\r\n%s\r\n' % text)
        log('->', text)

    def received(self, data):
        for byte in data:
            if self.dialing is not None:      # any character ends dialing, as on a real modem
                log('dialing', self.dialing, 'stopped')
                self.dialing = None
                self.reply('NO CARRIER')
                continue
            if self.echo:
                self.send(bytes([byte]))
            if byte == 13:
                self.command(self.line.decode('latin-1'))
                self.line = b''
            elif byte != 10:
                self.line += bytes([byte])

    def command(self, line):
        log('<-', repr(line))
        text = line.strip().upper()
        if not text.startswith('AT'):
            return
        cmd = text[2:].replace(' ', '')
        if cmd.startswith('D'):
            self.dialing = cmd.lstrip('DTP')
            self.off_hook = True
            log('dialing', self.dialing)
            return
        if cmd in ('', 'Z', '&F', 'E0', 'E1', 'V1', 'Q0'):
            self.echo = {'E0': False, 'E1': True}.get(cmd, self.echo)
            return self.reply('OK')
        if cmd.startswith('I'):
            return self.reply('Caller-ID voice modem stand-in (socat)\r\n\r\nOK')
        if cmd == 'A':
            self.off_hook = True
            self.events = []                  # answered: no more rings
            log('call answered (off hook)')
            return self.reply('OK')
        if cmd in ('H', 'H0'):
            self.off_hook = False
            log('hung up (on hook)')
            return self.reply('OK')
        if cmd.startswith(self.cid_command):
            value = cmd[len(self.cid_command):].lstrip('=')
            if value in ('0', '1', '2'):
                self.vcid = value
                log('caller ID mode', value)
                return self.reply('OK')
            if value == '?':
                return self.reply('%s\r\n\r\nOK' % self.vcid)
        self.reply('ERROR')

    def call(self, req):
        form = req.get('form') or {'1': 'text', '2': 'mdmf'}.get(self.vcid)
        when = datetime.datetime.now()
        if form == 'text':
            cid = ''.join('\r\n%s%s\r\n' % (tag, value) for tag, value in (
                ('DATE=', when.strftime('%m%d')), ('TIME=', when.strftime('%H%M')),
                ('NMBR=', req['number']), ('NAME=', req.get('name', ''))) if value)
        elif form in ('sdmf', 'mdmf'):
            msg = cid_message(form, req['number'], req.get('name', ''), when, req.get('bad_checksum'))
            data = msg if req.get('raw') else msg.hex().upper().encode()
            cid = b'\r\n' + req.get('tag', 'MESG=').encode() + data + b'\r\n'
        else:
            cid = None
        log('incoming call', json.dumps(req), 'caller ID form', form)
        now, gap = time.time(), float(req.get('gap', 4))
        self.off_hook = False
        self.events = [(now, 'RING')] + ([(now + 1.5, cid)] if cid else []) + \
                      [(now + gap * i, 'RING') for i in range(1, int(req.get('rings', 3)))]

    def due(self):
        while self.events and self.events[0][0] <= time.time():
            what = self.events.pop(0)[1]
            if what == 'RING':
                self.reply('RING')
            else:
                self.send(what)
                log('-> caller ID', repr(what))


def log(*parts):
    print(time.strftime('%H:%M:%S'), *parts, flush=True)


def serve(args, control):
    if os.path.exists(control):
        os.remove(control)
    os.mkfifo(control)
    modem = Modem(args.port, args.cid_command)
    fifo = os.open(control, os.O_RDONLY | os.O_NONBLOCK)
    keep = os.open(control, os.O_WRONLY)     # keeps the FIFO from reading end-of-file
    log('modem on', args.port, 'control', control)
    pending = b''
    try:
        while modem.socat.poll() is None:
            ready, _, _ = select.select([modem.socat.stdout, fifo], [], [], 0.1)
            if modem.socat.stdout in ready:
                modem.received(os.read(modem.socat.stdout.fileno(), 4096))
            if fifo in ready:
                pending += os.read(fifo, 4096)
                while b'\n' in pending:
                    request, pending = pending.split(b'\n', 1)
                    modem.call(json.loads(request))
            modem.due()
    finally:
        modem.socat.terminate()
        os.close(keep)
        os.remove(control)


def main():
    parser = argparse.ArgumentParser(description='Caller-ID modem stand-in on a pseudo-terminal')
    parser.add_argument('action', choices=('serve', 'call'))
    parser.add_argument('--port', default='/dev/ttyS4')
    parser.add_argument('--control')
    parser.add_argument('--cid-command', default='+VCID', choices=CID_COMMANDS)
    parser.add_argument('--number', default='5550100')
    parser.add_argument('--name', default='')
    parser.add_argument('--form', choices=('text', 'sdmf', 'mdmf'))
    parser.add_argument('--raw', action='store_true')
    parser.add_argument('--tag', default='MESG=')
    parser.add_argument('--bad-checksum', action='store_true')
    parser.add_argument('--rings', type=int, default=3)
    parser.add_argument('--gap', type=float, default=4)
    args = parser.parse_args()
    control = args.control or '/tmp/modem-%s.ctl' % os.path.basename(args.port)
    if args.action == 'serve':
        return serve(args, control)
    request = {k: getattr(args, k) for k in ('number', 'name', 'form', 'raw', 'tag', 'bad_checksum', 'rings', 'gap')}
    with open(control, 'w') as fifo:
        fifo.write(json.dumps(request) + '\n')


if __name__ == '__main__':
    main()
