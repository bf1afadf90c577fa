/* Hobby servos on PORTC, the last TOTALS pins (8: PC0 to PC7 ... 2: PC6, PC7). Timer1 sends one
   pulse at a time, 0.6 ms (position 0) to 2.4 ms (position 255), each servo every 20 ms. */
#include "main.h"
#include <avr/interrupt.h>

#define FIRST_PIN (8 - TOTALS)
#define TICKS_PER_US (F_CPU / 8000000UL)
#define SLOT_TICKS (20000U * TICKS_PER_US / 8)

volatile unsigned char SERVOSPEED[TOTALS], SERVOMIN[TOTALS], SERVOMAX[TOTALS];
volatile int SERVOCURRNET[TOTALS], SERVO[TOTALS];

static unsigned char slot;

void SERVOINIT(void)
{
	unsigned char i;
	for (i = 0; i < TOTALS; i++) {
		SERVO[i] = SERVOCURRNET[i] = 127;
		SERVOSPEED[i] = 0;
		SERVOMIN[i] = 0;
		SERVOMAX[i] = 255;
	}
	DDRC |= (unsigned char)(0xFF << FIRST_PIN);
	/* CTC on OCR1A, clock / 8. */
	TCCR1A = 0;
	TCCR1B = (1 << WGM12) | (1 << CS11);
	OCR1A = SLOT_TICKS;
	TIMSK |= (1 << OCIE1A);
	sei();
}

void SERVOPOSITION(unsigned char servo, unsigned char position, unsigned char speed)
{
	if (servo >= TOTALS)
		return;
	SERVOSPEED[servo] = speed;
	SERVO[servo] = position;
}

/* Eight slots of 2.5 ms: a slot starts the pulse of its servo and sets the timer to end it; the
   following compare ends it and waits out the slot. */
ISR(TIMER1_COMPA_vect)
{
	static unsigned char high;
	unsigned char s = slot;
	if (high) {
		PORTC &= ~(1 << (FIRST_PIN + s));
		OCR1A = SLOT_TICKS - OCR1A;
		high = 0;
		slot = (s + 1) & 7;
		return;
	}
	if (s < TOTALS) {
		int target = SERVO[s], current = SERVOCURRNET[s];
		if (target < SERVOMIN[s]) target = SERVOMIN[s];
		if (target > SERVOMAX[s]) target = SERVOMAX[s];
		if (SERVOSPEED[s] == 0 || current == target)
			current = target;
		else if (current < target)
			current = (target - current > SERVOSPEED[s] / 16 + 1) ? current + SERVOSPEED[s] / 16 + 1 : target;
		else
			current = (current - target > SERVOSPEED[s] / 16 + 1) ? current - SERVOSPEED[s] / 16 - 1 : target;
		SERVOCURRNET[s] = current;
		PORTC |= (1 << (FIRST_PIN + s));
		OCR1A = (600U + (unsigned long)current * 1800U / 255U) * TICKS_PER_US;
		high = 1;
	} else {
		OCR1A = SLOT_TICKS;
		slot = (s + 1) & 7;
	}
}
