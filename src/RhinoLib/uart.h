/* UART on RXD (PD0) and TXD (PD1), 8 data bits, no parity, 1 stop bit. */
void UART_INIT(unsigned long baud);
char UART_GETCHAR(void);
void UART_PUTCHAR(char c);
void UART_PRINT(const char *text);
