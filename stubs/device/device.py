#!/usr/bin/env python3
"""Stand-in for the survey instrument (a GPS magnetometer) on a serial port.

Opens a pty, links its slave as /dev/ttyUSB9, streams survey lines and answers the wizards'
protocols (DGPS, base schedule, software upgrade, UTM table, waypoints), computing each reply
from the bytes it receives. Start it with run-device.sh.
"""
import argparse, datetime, fcntl, math, os, select, signal, struct, sys, termios, time, tty

p = argparse.ArgumentParser()
p.add_argument('--link', default='/dev/ttyUSB9')
p.add_argument('--mode', choices=['survey', 'quiet'], default='survey', help='quiet: no survey lines')
p.add_argument('--interval', type=float, default=1.0, help='seconds between survey lines')
p.add_argument('--sep', default=',', help='field separator (\\t for a tab)')
p.add_argument('--mags', type=int, default=2, help='magnetometer fields per line (2 or more)')
p.add_argument('--dgps', help='file sent by the DGPS transfer')
p.add_argument('--model', default='GSM-19')
p.add_argument('--serial', default='4061234', help='serial number given to "V"')
p.add_argument('--date', default='14 III 2002', help='software date given to "V"')
p.add_argument('--out', help='folder for what the device receives')
p.add_argument('--pause', type=float, default=60, help='seconds without survey lines after a protocol')
a = p.parse_args()
sep = a.sep.encode().decode('unicode_escape')
dgps = open(a.dgps, 'rb').read() if a.dgps else b''
if a.out:
    os.makedirs(a.out, exist_ok=True)

m, s = os.openpty()
tty.setraw(s)
os.set_blocking(m, False)
pts = os.ttyname(s)
if os.path.lexists(a.link):
    if not os.path.islink(a.link):
        sys.exit('device: %s exists and is no link' % a.link)
    os.unlink(a.link)
os.symlink(pts, a.link)


def log(*t):
    print('device:', *t, flush=True)


def send(b):
    end = time.monotonic() + 2
    while b and time.monotonic() < end:
        try:
            b = b[os.write(m, b):]
        except BlockingIOError:
            select.select([], [m], [], 0.1)


def save(name, b, mode='wb'):
    if a.out:
        with open(os.path.join(a.out, name), mode) as f:
            f.write(b)


def sum4(b):
    return struct.pack('>I', sum(b) & 0xFFFFFFFF)


state, buf, k, cur, pos, n = 'idle', bytearray(), 0, b'', 0, 0
now = last_in = next_line = time.monotonic()
quiet_until, header = 0, True


def start(st):
    global state, buf, k, quiet_until, header
    state, buf, k, header = st, bytearray(), 0, True
    quiet_until = float('inf')


def finish(what):
    global state, buf, quiet_until
    log(what)
    state, buf, quiet_until = 'idle', bytearray(), now + a.pause


def classify(b):
    if b == b'V':
        send(('%s %s %s\r\n' % (a.model, a.serial, a.date)).encode())
        finish('V: version sent')
    elif b in (b'U', b'T'):
        send(b'u')
        start('upgrade' if b == b'U' else 'utm1')
    elif b in (b'\x01', b'\x01\x01') and dgps:
        start('dgps0')
    elif (len(b) == 300 and max(b) <= 99) or len(b) == 8000:
        send(sum4(b))
        save('base.bin' if len(b) == 300 else 'waypoints.bin', b)
        finish('%d bytes received, sum %s sent' % (len(b), sum4(b).hex()))
    else:
        save('received.bin', b, 'ab')


def feed(d):
    global state, k, cur, pos
    if state in ('idle', 'dgps0'):
        buf.extend(d)
        if len(buf) > 8000:
            save('received.bin', buf, 'ab')
            buf.clear()
    elif state in ('upgrade', 'utm1', 'utm2'):
        need = 781288 if state == 'utm2' else 524288
        buf.extend(d[:need - len(buf)])
        if len(buf) < need:
            return
        if state == 'utm1':
            send(sum4(buf)[3:])
            state = 'utm2'
        else:
            save('firmware.bin' if state == 'upgrade' else 'utm.src', buf)
            state = 'upgsum' if state == 'upgrade' else 'utmx'
    elif state == 'upgsum':
        for c in d:
            if c == 85 and k < 4:
                send(sum4(buf)[k:k + 1])
                k += 1
            elif c == 85:
                time.sleep(1)
                send(b'!')
                return finish('firmware of %d bytes, sum %s, programmed' % (len(buf), sum4(buf).hex()))
    elif state == 'utmx':
        for c in d:
            if c == 120:
                send(sum4(buf)[k % 4:k % 4 + 1])
                k += 1
            elif c == 85:
                return finish('UTM table programmed')
    elif state == 'dgps':
        for c in d:
            if c == 1:
                pos += len(cur)
                cur = dgps[pos:pos + 1024]
            if c in (0, 1):
                send(cur)


def line():
    global n
    n += 1
    t = datetime.datetime.now(datetime.timezone.utc)
    v = [t.strftime('%H%M%S.') + str(t.microsecond // 100000), '%.6f' % (45.4 + n * 1e-5),
         '%.6f' % (-75.7 + n * 1.5e-5), '%.1f' % (80 + 2 * math.sin(n / 20))]
    v += ['%.2f' % (52000 + 30 * math.sin(n / 30 + i) + i * 2.5) for i in range(max(a.mags, 2))]
    return (sep.join(v) + '\r\n').encode()


log(a.link, '->', pts)
signal.signal(signal.SIGTERM, lambda *x: sys.exit(0))
try:
    while True:
        r = select.select([m], [], [], 0.01)[0]
        now = time.monotonic()
        if r:
            feed(os.read(m, 65536))
            last_in = now
            continue
        idle = now - last_in
        if state == 'idle' and buf and idle >= (0.03 if len(buf) <= 2 else 2 if 300 < len(buf) < 8000 else 0.3):
            b, buf = bytes(buf), bytearray()
            classify(b)
        elif state == 'dgps0' and idle >= 0.1:
            state, pos, cur = 'dgps', 0, dgps[:1024]
            send(cur)
        elif state != 'idle' and idle > (1 if state == 'dgps' else 5):
            finish('%s ended after %d bytes' % (state, pos + len(cur) if state == 'dgps' else len(buf)))
        elif state == 'idle' and not buf and a.mode == 'survey' and now >= max(next_line, quiet_until):
            if struct.unpack('i', fcntl.ioctl(s, termios.FIONREAD, b'\0\0\0\0'))[0] > 1024:
                termios.tcflush(s, termios.TCIFLUSH)
            if header:
                names = ['time', 'lat', 'lon', 'alt'] + ['nT%d' % (i + 1) for i in range(max(a.mags, 2))]
                send(('/' + sep.join(names) + '\r\n').encode())
                header = False
            send(line())
            next_line = max(next_line + a.interval, now)
except KeyboardInterrupt:
    pass
finally:
    if os.path.realpath(a.link) == pts:
        os.unlink(a.link)
